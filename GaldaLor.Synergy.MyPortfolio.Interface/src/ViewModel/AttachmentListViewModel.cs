/*
 * Presents a project's attachments as checkable items for a selection dialog and reports the
 * combined size of the checked files that still exist on disk. The constructor copies the
 * project's attachments into new item view models, shows their check boxes, checks every existing
 * file and subscribes to AttachmentChecked messages so that TotalSize is announced again whenever
 * an item changes. The dialog's owner supplies CloseDialogBox and CancelDialogBox. The add and
 * cancel button commands record IsAttachmentSelected and then run those commands, so that flag
 * only has meaning after one of the buttons has been pressed.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
	using System.IO;
	using System.Linq;
	using System.Windows;
	using System.ComponentModel;
	using System.Collections.ObjectModel;
	using GaldaLor.Synergy.Core.Aspects;
    
    using Utility;
    using Core.ViewModelSupport;
    using Core.Interfaces;

    /// <summary>
    /// View model for attachments tab control
    /// </summary>
    public class AttachmentListViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
		#region Fields
        
        /// <summary>
        /// The project whose attachments are listed; it is also handed to every item view model
        /// built in the constructor.
        /// </summary>
        private ProjectViewModel projectViewModel;
        private bool isSelectAllChecked;
		/// <summary>
		/// Set only by the add and cancel handlers; it stays false until one of them runs.
		/// </summary>
		private bool isAttachmentSelected;
        /// <summary>
        /// Assigned by the dialog's owner through the public setter; this class only executes it
        /// and does nothing if it is null.
        /// </summary>
        private ComposableCommand closeDialogBox;
        private ComposableCommand cancelDialogBox;
        private ComposableCommand addAttachmentButtonCommand;
        private ComposableCommand cancelButtonCommand;

		#endregion 

        #region Public Constructor

        /// <summary>
		/// Initializes a new instance of the AttachmentListViewModel class.
        /// </summary>
        public AttachmentListViewModel(ProjectViewModel selectedProject)
        {
            this.projectViewModel = selectedProject;

            // Each view model is new and wraps a copy of the project's Attachment, so checking or
            // deselecting items here leaves the project's own view models and selection untouched.
            this.AttachmentViewModels = new ObservableCollection<AttachmentViewModel>(this.projectViewModel.Attachments.Select(avm => new AttachmentViewModel(ObjectCopier.Clone(avm.Attachment), this.projectViewModel)));

            // The list must exist before this line and the next two, because all three iterate it.
            this.AttachmentViewModels.ToList().ForEach(avm => avm.IsSelected = false);
            this.ShowHideControls();
            // Setting the property rather than the field also checks every attachment whose file
            // exists; items for missing files keep their current checked state.
            this.IsSelectAllChecked = true;
            
            this.AttachCommands();
            
            // Every AttachmentChecked message raises a change notification for TotalSize, which
            // recomputes from the current check states when it is read.
            Mediator.Instance.Register(x => NotifyTotalSizeChanged(),ViewModelMessages.AttachmentChecked);
        }
        #endregion 

        #region private methods

        private void ShowHideControls()
        {
            // Every item is switched into selection mode: the check box is shown and the delete
            // control is hidden.
            this.AttachmentViewModels.ToList().ForEach(avm => 
                {
                    avm.AttachmentCheckBoxVisibility = Visibility.Visible;
                    avm.DeleteAttachmentVisibility = Visibility.Collapsed ;
                });
        }

        private void AttachCommands()
        {
            this.AddAttachmentButtonCommand = new ComposableCommand(this.AddAttachmentButtonPressed);
            this.CancelButtonCommand = new ComposableCommand(this.CancelButtonPressed);
        }

        #endregion

        #region public properties
        /// <summary> 
		/// Gets and sets the list of attachments     
		/// </summary>
		[AutoNotifyPropertyChanged]
		public ObservableCollection<AttachmentViewModel> AttachmentViewModels
		{
			get;
            set;
		}

        /// <summary> 
		/// Gets and sets whether all existing attachments are checked
		/// </summary>
		[AutoNotifyPropertyChanged]
		public bool IsSelectAllChecked
		{
			get
			{
				return this.isSelectAllChecked;
			}
			set
			{
				this.isSelectAllChecked = value;
				
                // A missing file is never checked or unchecked here, so with a missing file
                // present, select-all does not guarantee that every item is checked.
                this.AttachmentViewModels.ToList().ForEach(avm =>
                {
                    if (File.Exists(avm.Attachment.FilePath))
                    {
                        avm.AttachmentChecked = value;
                    }
                });
			}
		}

        /// <summary>
		/// Gets the formatted total size of the checked attachments that exist on disk
		/// </summary>
		public string TotalSize
		{
			get
			{
                long totalSizeInBytes = 0;
				// Sums only the checked items whose file still exists, using the stored SizeInByte
				// rather than the file's current length; for example, checked files of 1024 and
				// 2048 bytes plus a checked missing one of 500 give 3072.
				this.AttachmentViewModels.Where(avm => avm.AttachmentChecked).ToList().ForEach(avm =>
                {
                    if (File.Exists(avm.Attachment.FilePath))
                    {
                        totalSizeInBytes += avm.Attachment.SizeInByte;
                    }
                });
                // If nothing is checked, 0 is passed to the formatter.
                return FileSizeFormater.FormatByteToString(totalSizeInBytes);
			}
		}

        /// <summary> 
		/// Gets whether any attachment was checked when the dialog was confirmed
		/// </summary>
		public bool IsAttachmentSelected
		{
			get
			{
				return this.isAttachmentSelected;
			}
		}

        
        /// <summary>
		/// Gets and sets the command that closes the dialog
		/// </summary>
		[AutoNotifyPropertyChanged]
		public ComposableCommand CloseDialogBox
		{
			get
			{
				return this.closeDialogBox;
			}
			set
			{
				this.closeDialogBox = value;
			}
		}


        /// <summary>
        /// Gets and sets the command executed when the dialog is cancelled
        /// </summary>
        [AutoNotifyPropertyChanged]
        public ComposableCommand CancelDialogBox
        {
            get
            {
                return this.cancelDialogBox;
            }
            set
            {
                this.cancelDialogBox = value;
            }
        }

        /// <summary>
        /// Gets the add attachment button command
        /// </summary>
        [AutoNotifyPropertyChanged]
        public ComposableCommand AddAttachmentButtonCommand
		{
			get
			{
                return this.addAttachmentButtonCommand;
			}
			private set
			{
                this.addAttachmentButtonCommand = value;
			}
		}
        
        /// <summary>
        /// Gets the cancel button command
        /// </summary>
        [AutoNotifyPropertyChanged]
        public ComposableCommand CancelButtonCommand
        {
            get
            {
                return this.cancelButtonCommand;
            } 
            private set
            {
                this.cancelButtonCommand = value;
            }
        }
        
        #endregion 

        #region Private Methods
        
        /// <summary>
        /// Records whether any item is checked, whether or not its file exists, and then closes the
        /// dialog through the owner's command.
        /// </summary>
        private void AddAttachmentButtonPressed()
        {
            //if attachment is selected check for any attachment selected
            this.isAttachmentSelected = this.AttachmentViewModels.Where(avm => avm.AttachmentChecked).FirstOrDefault() != null ? true : false;
            
            this.CloseAddCustomerDialogBox();
        }

        private void CancelButtonPressed()
        {
            // Cancelling always reports no selection, even if items are still checked.
            this.isAttachmentSelected = false;
            // The owner's cancel command runs before the close command, so it can still act while
            // the dialog is open.
            if (this.CancelDialogBox != null)
            {
                this.CancelDialogBox.Execute(null);
            }
            this.CloseAddCustomerDialogBox();
        }
        
        void CloseAddCustomerDialogBox()
		{
			if (this.CloseDialogBox != null)
			{
				this.CloseDialogBox.Execute(null);
			}
		}

        /// <summary>
        /// Goes through the interface method, which forwards to the virtual OnPropertyChanged, so a
        /// derived class's override also sees this notification.
        /// </summary>
        void NotifyTotalSizeChanged()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("TotalSize");
        }
	    #endregion

        #region INotifyPropertyChanged Members
        /// <summary>
        /// Occurs when a property value changes.
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// Called when a property has changed.
        /// </summary>
        /// <param name="propertyName">The property that has changed.</param>
        protected virtual void OnPropertyChanged(string propertyName)
        {
            // The handler is copied to a local first, so a subscriber removed after the null check
            // cannot cause a null invocation.
            PropertyChangedEventHandler handler = this.PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// This explicit implementation lets callers that only know the interface raise
        /// notifications while the method stays protected on the class.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            this.OnPropertyChanged(propertyName);
        }

        #endregion


    }
}
