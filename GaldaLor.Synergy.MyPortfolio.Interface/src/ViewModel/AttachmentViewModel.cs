/*
 * Presents one project attachment to the view by wrapping an Attachment entity and its parent
 * ProjectViewModel. From the entity it derives a display name cut to 39 characters, a formatted
 * size, a shell icon, and a tooltip and enabled flag based on whether the file exists. Commands
 * built in the constructor open the file with its associated program, reveal it in Explorer, or
 * announce its deletion. Check, selection and delete changes are not handled here but broadcast
 * through Mediator.Instance so other view models can react. Each open, reveal and icon request
 * checks again that the file exists, since it can vanish after construction.
 */
using System;
using System.Collections.ObjectModel;
using System.IO;
using System.Linq;
using System.Windows;
using System.Windows.Interop;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using GaldaLor.Synergy.MyPortfolio.Model;
using System.Diagnostics;
using System.ComponentModel;
using Application = System.Windows.Application;
using SWM = System.Windows.Media;


namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class AttachmentViewModel : IHaveOnPropertyChangedMethod, INotifyPropertyChanged
    {
        /// <summary>
        /// The wrapped entity: name, path, size and selection state are all read from it, and
        /// IsSelected writes back to it.
        /// </summary>
        readonly Attachment attachment;
       

        bool attachmentChecked;
        private ProjectViewModel _parentViewModel;
        private string _attachementToolTip;
        private bool _isEnabled;
        private ComposableCommand _deleteCommand;
        private ComposableCommand _openAttachmentCommand;
        private ComposableCommand _showInFolderCommand;
        private Visibility _attachmentCheckBoxVisibility;
        private Visibility _deleteAttachmentVisibility;


        public ProjectViewModel ParentViewModel
        {
            get { return _parentViewModel; }
            set { _parentViewModel = value; }
        }


        /// <summary>
        /// Creates the attach view model from an Attachment entity and its parent project
        /// </summary>
        /// <param name="attachment"></param>
        /// <param name="parent"></param>
        public AttachmentViewModel(Attachment attachment, ProjectViewModel parent)
        {
            this.attachment = attachment;
            this.ParentViewModel = parent;
            // Tooltip and IsEnabled are computed once here, so a file moved or deleted later keeps
            // its old tooltip and enabled state, while the commands check for the file again on
            // each use.
            AttachementToolTip = File.Exists(attachment.FilePath) ? attachment.FileName : "The file '" + attachment.FilePath + "' cannot be found. It might have been moved or deleted.";
            this.AttachmentCheckBoxVisibility = Visibility.Collapsed;
            this.IsEnabled = File.Exists(FilePath);
            this.OpenAttachmentCommand = new ComposableCommand(OpenAttacement);
            this.ShowInFolderCommand = new ComposableCommand(ShowInFolder);
            this.DeleteCommand = new ComposableCommand(this.DeleteButtonPressed);
        }
      
        public Attachment Attachment
        {
            get { return attachment; }
        }

        public string AttachmentName
        {
            get
            {
                // Names longer than 39 characters are cut to their first 39 plus an ellipsis, so a
                // 45-character name shows as 42 characters.
                if (attachment.FileName.Length > 39)
                {
                    return attachment.FileName.Substring(0, 39) + "...";
                }
                return attachment.FileName;
            }
        }
        public string AttachementToolTip
        {
            get { return _attachementToolTip; }
            set { _attachementToolTip = value; }
        }

        public string FilePath
        {
            get { return attachment.FilePath; }
        }

        public string Size
        {
            get
            {
                return FileSizeFormater.FormatByteToString(attachment.SizeInByte);
            }
        }

        public bool AttachmentChecked
        {
            get { return attachmentChecked; }
            set
            {
                attachmentChecked = value;
                OnPropertyChanged("AttachmentChecked");
                // Broadcast on every assignment, even when the value is unchanged, carrying the
                // new checked state.
                Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentChecked, value);
            }
        }

        public bool IsEnabled
        {
            get { return _isEnabled; }
            set { _isEnabled = value; }
        }

        public bool IsSelected
        {
            get { return attachment.IsSelected; }
            set
            {
                // Repeated assignments of the same value return here without touching the parent
                // or notifying the mediator.
                if (attachment.IsSelected != value)
                {
                    attachment.IsSelected = value;
                   
                    if (this.ParentViewModel != null)
                    {
                        // Selecting an attachment also selects its project, but deselecting it
                        // leaves the project's selection as it is.
                        if (value)
                        {
                            this.ParentViewModel.IsSelected = true;
                        }
                    }
                    bool allAttachmentIsChecked = false;
                    if (this.ParentViewModel != null)
                    {
                        ObservableCollection<AttachmentViewModel> attachments = this.ParentViewModel.Attachments;
                        // The flag sent is true when at least one attachment under the parent is
                        // selected, and this one counts because the entity was already updated
                        // above; with no parent the flag is false.
                        AttachmentViewModel firstOrDefault = attachments.Where(a => a.IsSelected).FirstOrDefault();
                        allAttachmentIsChecked = firstOrDefault != null && firstOrDefault.IsSelected;
                    }
                    Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentSelected, allAttachmentIsChecked);

                }
            }
        }

        public ImageSource Image
        {
            get
            {
                // Rebuilt on every read, so the icon follows the file's current existence and
                // association.
                return GetApplicationAssociatedIcon();
            }
        }

        public ComposableCommand DeleteCommand
        {
            get { return _deleteCommand; }
            private set { _deleteCommand = value; }
        }

        public ComposableCommand OpenAttachmentCommand
        {
            get { return _openAttachmentCommand; }
            private set { _openAttachmentCommand = value; }
        }

        public ComposableCommand ShowInFolderCommand
        {
            get { return _showInFolderCommand; }
            private set { _showInFolderCommand = value; }
        }


        public Visibility AttachmentCheckBoxVisibility
        {
            get { return _attachmentCheckBoxVisibility; }
            set { _attachmentCheckBoxVisibility = value; }
        }

        public Visibility DeleteAttachmentVisibility
        {
            get { return _deleteAttachmentVisibility; }
            set { _deleteAttachmentVisibility = value; }
        }

        public void DeleteButtonPressed()
        {
            // Nothing is removed here: whatever listens for AttachmentDeleted receives this view
            // model and does the removal.
            Mediator.Instance.NotifyColleagues(ViewModelMessages.AttachmentDeleted, this);
        }


        /// <summary>
        /// Open the Attachment from its location
        /// </summary>
        public void OpenAttacement()
        {
            try
            {
                if (File.Exists(FilePath))
                {
                    // Starting a bare path hands it to the shell, which opens it with the
                    // application associated with its type.
                    Process.Start(FilePath);
                }
                else
                {
                    System.Windows.MessageBox.Show("Cannot open the attachement, File is removed or moved from the location", "File does not exists", MessageBoxButton.OK,
                       MessageBoxImage.Hand);
                }
            }
            catch (Win32Exception noappexception)
            {
                // Only the no-association error (ERROR_NO_ASSOCIATION) leads to the Open With
                // dialog, and any other Win32Exception is reported to the user.
                if (noappexception.NativeErrorCode == 1155)
                {
                    GaldaLor.Synergy.Common.Utility.Win32Helper.ShowOpenWithDialog(FilePath);
                }
                else
                {
                    System.Windows.MessageBox.Show(noappexception.Message, "Cannot open the attachement", MessageBoxButton.OK, MessageBoxImage.Hand);
                }
            }
        }

        /// <summary>
        /// Show the Attachement in windows explorer
        /// </summary>
        public void ShowInFolder()
        {
            if (File.Exists(FilePath))
            {
                // Explorer's /select switch opens the containing folder with the file highlighted,
                // and the path is quoted so that spaces in it survive.
                Process.Start("explorer.exe", "/select, \"" + FilePath + "\"");
            }
            else
            {
                // For a missing file, the folder it was recorded in is opened instead.
                DirectoryInfo folder = new FileInfo(FilePath).Directory;
                if (folder != null && folder.Exists)
                {
                    Process.Start(folder.FullName);
                }
                else
                {
                    System.Windows.MessageBox.Show("Cannot show the attachement, its folder is removed or moved from the location", "Folder does not exists", MessageBoxButton.OK,
                       MessageBoxImage.Hand);
                }
            }
        }

        /// <summary>
        /// Gets the icon assoicated the the attached file
        /// </summary>
        /// <returns></returns>
        private ImageSource GetApplicationAssociatedIcon()
        {
            ImageSource imageSource = null;
            if (File.Exists(FilePath))
            {
                // The bitmap is created inside the using block so the icon handle is still valid,
                // and the method returns null when the file is missing.
                using (System.Drawing.Icon image = System.Drawing.Icon.ExtractAssociatedIcon(FilePath))
                {
                    imageSource = Imaging
                        .CreateBitmapSourceFromHIcon(image.Handle, new Int32Rect(0, 0, image.Width, image.Height),
                                                     BitmapSizeOptions.FromEmptyOptions());
                }

            }
            return imageSource;
        }


        #region INotifyPropertyChanged Implementation

        public event PropertyChangedEventHandler PropertyChanged;

        protected virtual void OnPropertyChanged(string propertyName)
        {
            // Copying the delegate to a local means a subscriber detaching between the null check
            // and the call cannot cause a null invocation.
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(propertyName));
            }
        }

        /// <summary>
        /// This explicit interface member lets outside code raise change notifications through
        /// IHaveOnPropertyChangedMethod while the method itself stays protected.
        /// </summary>
        void IHaveOnPropertyChangedMethod.OnPropertyChanged(String propertyName)
        {
            OnPropertyChanged(propertyName);
        }

        event PropertyChangedEventHandler INotifyPropertyChanged.PropertyChanged
        {
            add { PropertyChanged += value; }
            remove { PropertyChanged -= value; }
        }
        #endregion

    }
}
