/*
 * Shows the aggregates of the selected storage system's first and second controllers as bindable
 * lists and capacity totals, and runs add, edit and delete actions on them. The constructor builds
 * commands that call private handlers. These handlers either send the add/edit dialog model
 * through the mediator or delete model aggregates after a Yes/No prompt. Nothing is cached except
 * the two wrapper collections: list getters rebuild their contents from the controllers on every
 * read, and capacity getters recompute from the model. So the view sees a change only after
 * UpdateAggregateViews or ResetUsableSpace raises the matching notification, which the shared
 * updater's AggregateUpdated event also triggers.
 */
using System;
using System.Linq;
using System.Collections.ObjectModel;
using System.Windows;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.StorageWorkBench.Util;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// View Model that provides functionality to configure Aggregates
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class AggregateViewModel : DependencyObject
    {
        /// <summary>
        /// Holds the most recent add dialog model; each new add dialog overwrites it, and edit
        /// dialogs use a local instead.
        /// </summary>
        private AddAggregateViewModel addAggregateViewModel;
        private StorageViewModel myStorageSystemViewModel;
        /// <summary>
        /// The same collection instances live for the whole object so bindings keep one reference,
        /// but the PrimaryAggregates and PartnerAggregates getters clear and refill them on every
        /// read.
        /// </summary>
        private ObservableCollection<AggregateConfigurationViewModel> primaryAggregates;
        private ObservableCollection<AggregateConfigurationViewModel> partnerAggregates;

        #region Constructors

        /// <summary>
        /// The collections must exist before any binding reads the list getters, because those
        /// getters call Clear on them.
        /// </summary>
        public AggregateViewModel(StorageViewModel storageSystemViewModel)
        {
            //update data
            myStorageSystemViewModel = storageSystemViewModel;

            // Captures the selected system once; later changes to SelectedSystem are not followed
            // by this object.
            StorageSystem = storageSystemViewModel.SelectedSystem;

            AttachCommands();

            primaryAggregates = new ObservableCollection<AggregateConfigurationViewModel>();
            partnerAggregates = new ObservableCollection<AggregateConfigurationViewModel>();

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Support64BitAggregate");            

            // Any AggregateUpdated raised by the shared updater rebuilds lists and totals through
            // AggregatesUpdated.
            myStorageSystemViewModel.AggregateUpdater.AggregateUpdated += AggregatesUpdated;
        }

        #endregion

        /// <summary>
        /// Raises notifications so bindings re-read the list getters, which rebuild every wrapper
        /// from the model, then refreshes all capacity values.
        /// </summary>
        public void UpdateAggregateViews()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PrimaryAggregates");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PartnerAggregates");

            ResetUsableSpace();
        }

        /// <summary>
        /// Raises IsPartnerVisible only when the given system equals the one this model shows, so
        /// updates for other systems are ignored.
        /// </summary>
        private void HandlePlatformUpdate(StorageSystem storageSystem)
        {
            if (storageSystem.Equals(StorageSystem))
            {
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsPartnerVisible");
            }
        }

        #region AddRemoveAggregates

        /// <summary>
        /// Add aggregate command.
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "AddPrimaryAggregateDescriptor")]
        public ComposableCommand AddPrimaryAggregateCommand
        {
            get;
            private set;
        }

        public ComposableCommand AddPartnerAggregateCommand
        {
            get;
            private set;
        }

        /// <summary>
        /// Cancel Add Aggregate Command.
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "CancelAddAggregateDescriptor")]
		public ComposableCommand CancelAddAggregateCommand
		{
			get;
			set;
		}
        

        /// <summary>
        /// Model Property.  Storage System
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "StorageSystemDescriptor")]
        public StorageSystem StorageSystem {
            get;
            set;
        }

        /// <summary>
        /// Remove Primary Aggregate Command;
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "RemovePrimaryAggregateDescriptor")]
        public ComposableCommand RemovePrimaryAggregateCommand
        {
            get;
            private set;
        }

        /// <summary>
        /// Remove Partner Aggregate Command;
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "RemovePartnerAggregateDescriptor")]
        public ComposableCommand RemovePartnerAggregateCommand
        {
            get;
            private set;
        }

        /// <summary>
        /// Remove all Primary Aggregates command
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "RemoveAllPrimaryAggregatesDescriptor")]
        public ComposableCommand RemoveAllPrimaryAggregatesCommand
        {
            get;
            private set;
        }

        /// <summary>
        /// Remove all Partner Aggregates command
        /// </summary>
        [AutoMetadata(ShadowPropertyName = "RemoveAllPartnerAggregatesDescriptor")]
        public ComposableCommand RemoveAllPartnerAggregatesCommand
        {
             get;
             private set;
        }

        /// <summary>
        /// Wires each command to its private handler; all handlers end by refreshing the views
        /// unless the user declines the prompt.
        /// </summary>
        private void AttachCommands()
        {
            AddPrimaryAggregateCommand = new ComposableCommand(AddPrimaryAggregate);

            AddPartnerAggregateCommand = new ComposableCommand(AddPartnerAggregate);

            RemovePrimaryAggregateCommand = new ComposableCommand(RemovePrimaryAggregate);

            RemovePartnerAggregateCommand = new ComposableCommand(RemovePartnerAggregate);

            RemoveAllPrimaryAggregatesCommand = new ComposableCommand(RemoveAllPrimaryAggregates);

            RemoveAllPartnerAggregatesCommand = new ComposableCommand(RemoveAllPartnerAggregates);
        }

        

        private void AddPrimaryAggregate()
        {
            ShowAddAggregateDialog(PrimaryController);
        }

        /// <summary>
        /// Null when Controllers is null; First throws if the list exists but is empty, so getters
        /// that use this without a null check assume at least one controller.
        /// </summary>
        public Controller PrimaryController
        {
            get
            {
                return StorageSystem.Controllers == null ? null : StorageSystem.Controllers.First();
            }
        }

        /// <summary>
        /// Null on single-controller systems; otherwise the second entry, or null if the list has
        /// fewer than two, e.g. controllers [A, B] gives B.
        /// </summary>
        public Controller PartnerController
        {
            get
            {
                return !StorageSystem.HasTwoControllers ? null : StorageSystem.Controllers.ElementAtOrDefault(1);
            }
        }

        /// <summary>
        /// A null third argument opens the dialog in add mode, whereas EditAggregate passes the
        /// aggregate being edited; accepting only refreshes, since the dialog itself works on the
        /// model.
        /// </summary>
        private void ShowAddAggregateDialog(Controller controller)
        {
            
            addAggregateViewModel = new AddAggregateViewModel(myStorageSystemViewModel, controller, null);

            addAggregateViewModel.AddAggregateAccepted += (sender, args) => AcceptAddAggregate();

            Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowAddAggregate, addAggregateViewModel);
        }

        private void AddPartnerAggregate()
        {
            ShowAddAggregateDialog(PartnerController);
        }

        public void AcceptAddAggregate()
        {
            UpdateAggregateViews();
        }

        /// <summary>
        /// Updates the existing wrapper in place and the totals, without rebuilding the lists as an
        /// add does.
        /// </summary>
        public void AcceptEditAggregate(AggregateConfigurationViewModel aggregateConfigurationViewModel, Aggregate aggregate)
        {
            aggregateConfigurationViewModel.ResetValues(aggregate);

            ResetUsableSpace();
        }

        /// <summary>
        /// Only the first selected wrapper is removed; with nothing selected the views are still
        /// refreshed, but answering No returns before any refresh.
        /// </summary>
        private void RemovePrimaryAggregate()
        {
            AggregateConfigurationViewModel aggregateConfigurationViewModel = primaryAggregates.Where(s => s.IsSelected == true).FirstOrDefault();

            if (aggregateConfigurationViewModel != null)
            {
                if (!DeleteConfirmation(false))
                    return;

                DeleteAggregate(aggregateConfigurationViewModel);
            }

            UpdateAggregateViews();
        }

        private void RemovePartnerAggregate()
        {
            AggregateConfigurationViewModel aggregateConfigurationViewModel = partnerAggregates.Where(s => s.IsSelected == true).FirstOrDefault();
            if (aggregateConfigurationViewModel != null)
            {
                if (!DeleteConfirmation(false))
                    return;

                DeleteAggregate(aggregateConfigurationViewModel);
            }
            UpdateAggregateViews();
        }

        /// <summary>
        /// Deletes every aggregate on the controller in one call after a single prompt.
        /// </summary>
        private void RemoveAllPrimaryAggregates()
        {
            if (!DeleteConfirmation(true))
                return;

            PrimaryController.Aggregates.DeleteAll();

            UpdateAggregateViews();
        }

        private void RemoveAllPartnerAggregates()
        {
            if (!DeleteConfirmation(true))
                return;

            PartnerController.Aggregates.DeleteAll();

            UpdateAggregateViews();
        }

        /// <summary>
        /// Returns true unless the user picks No; the "(s)" suffix marks the remove-all prompt.
        /// </summary>
        private bool DeleteConfirmation(bool isAllAggregates)
        {
            if(MessageBox.Show("Are your sure you want to delete the Aggregate" + (isAllAggregates ? "(s)" : string.Empty) +"?", "Delete", MessageBoxButton.YesNo) == MessageBoxResult.No)
                return false;
            return true;
        }

        #endregion

        #region Model Interaction

        /// <summary>
        /// Every read replaces all wrappers with new ones, so wrapper references taken earlier no
        /// longer belong to the collection.
        /// </summary>
        public ObservableCollection<AggregateConfigurationViewModel> PrimaryAggregates
        {
            get
            {
                primaryAggregates.Clear();
                if (PrimaryController.Aggregates != null)
                    PrimaryController.Aggregates.ToList().ForEach(aggr => primaryAggregates.Add(new AggregateConfigurationViewModel(aggr, this)));

                return primaryAggregates;
            }
        }

        public ObservableCollection<AggregateConfigurationViewModel> PartnerAggregates
        {
            get
            {
                partnerAggregates.Clear();
                // Both checks are needed: single-controller systems have no partner, and a partner
                // may have no aggregate list.
                if (PartnerController != null && PartnerController.Aggregates != null)
                    PartnerController.Aggregates.ToList().ForEach(aggr => partnerAggregates.Add(new AggregateConfigurationViewModel(aggr, this)));

                return partnerAggregates;
            }
        }

        /// <summary>
        /// Deletes through the model and refreshes at once, so the removed wrapper disappears from
        /// the rebuilt list.
        /// </summary>
        public void DeleteAggregate(AggregateConfigurationViewModel aggregateConfigurationViewModel)
        {
            aggregateConfigurationViewModel.Aggregate.Delete();
            UpdateAggregateViews();
        }

        public void EditAggregate(AggregateConfigurationViewModel aggregateConfigurationViewModel)
        {

            // The local shadows the field, and the handler captures this local, so the edited
            // result is read from this dialog model when it accepts.
            AddAggregateViewModel addAggregateViewModel = new AddAggregateViewModel(myStorageSystemViewModel, aggregateConfigurationViewModel.Aggregate.Controller, aggregateConfigurationViewModel.Aggregate);

            addAggregateViewModel.EditAggregateAccepted +=
                (sender, args) =>
                AcceptEditAggregate(aggregateConfigurationViewModel, addAggregateViewModel.Aggregate);

            Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowAddAggregate, addAggregateViewModel);
        }

        public string PrimaryControllerName
        {
            get
            {
                return PrimaryController == null ? string.Empty : PrimaryController.Name;
            }
        }

        public string PartnerControllerName
        {
            get
            {
                return PartnerController == null ? string.Empty : PartnerController.Name;
            }
        }

        /// <summary>
        /// Recomputed on each read from the controller's existing aggregates; it changes in the
        /// view only after ResetUsableSpace.
        /// </summary>
        public GiB PrimaryUsableSpace
        {            
            get
            {
                return PrimaryController.SumUsableCapacityFromExistingAggregates();
            }
        }

        /// <summary>
        /// Uses only the first aggregate flagged IsDedicatedRoot and sums the yield of its data
        /// drives; 0 when there is none.
        /// </summary>
        public GiB PrimaryDedicatedRootAggrSpace
        {
            get
            {
                var primaryAggr = PrimaryController.Aggregates.Where(a => a.IsDedicatedRoot).FirstOrDefault();

                if (primaryAggr == null)
                    return 0;
                else
                    return primaryAggr.SumYieldFromDataDrives();
            }            
        }

        /// <summary>
        /// Returns 0 on single-controller systems, before any aggregate lookup is attempted.
        /// </summary>
        public GiB PartnerDedicatedRootAggrSpace
        {
            get
            {
                if (PartnerController == null) 
                    return 0;

                var partnerAggr = PartnerController.Aggregates.Where(a => a.IsDedicatedRoot).FirstOrDefault();

                if (partnerAggr == null)
                    return 0;
                else
                    return partnerAggr.SumYieldFromDataDrives();
            }
        }

        public GiB PartnerUsableSpace
        {
            get
            {
                return PartnerController.SumUsableCapacityFromExistingAggregates();
            }
        }

        /// <summary>
        /// Depends on the primary controller alone: primary 0 and partner 100 still gives Hidden.
        /// Hidden keeps the element's layout space, unlike Collapsed.
        /// </summary>
        public Visibility ShowRootAggregate
        {
            get
            {
                return (decimal)PrimaryDedicatedRootAggrSpace > 0 ? Visibility.Visible : Visibility.Hidden;
            }
        }

        /// <summary>
        /// Adds both dedicated root values, e.g. primary 200 plus partner 0 gives 200.
        /// </summary>
        public GiB TotalDedicatedRootAggrSpace
        {
            get
            {
                return PrimaryDedicatedRootAggrSpace + PartnerDedicatedRootAggrSpace;
            }
        }

        /// <summary>
        /// Sums over every controller in the system's list, not just the first two, using each
        /// controller's own usable-capacity method.
        /// </summary>
        public GiB TotalUsableSpace
        {
            get
            {
                return StorageSystem.Controllers.Select ( controller => controller.SumUsableCapacityFromExistingAggregates() ).Sum();
            }
        }

        public Visibility IsPartnerVisible
        {
            get
            {
                return PartnerController != null ? Visibility.Visible : Visibility.Hidden;
            }
        }

        /// <summary>
        /// Visible only while automatic aggregate building is off; the setting is read afresh on
        /// each access, so ResetCanAddAggregate must be called after it changes.
        /// </summary>
        public Visibility CanAddAggregate
        {
            get
            {
                return !myStorageSystemViewModel.GetAutoBuildAggrSetting().AutoAggregateBuild ? Visibility.Visible : Visibility.Hidden;
            }
        }

        /// <summary>
        /// Every value here is computed, not stored, so the notification aspect cannot detect model
        /// changes and each name is raised explicitly.
        /// </summary>
        private void ResetUsableSpace()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PrimaryUsableSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PartnerUsableSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PrimaryDedicatedRootAggrSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("PartnerDedicatedRootAggrSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("TotalUsableSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("TotalDedicatedRootAggrSpace");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("ShowRootAggregate");            
        }

        /// <summary>
        /// Also tells each current wrapper to refresh its edit state; only wrappers from the most
        /// recent list read are reached.
        /// </summary>
        public void ResetCanAddAggregate()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("CanAddAggregate");
            primaryAggregates.ToList().ForEach(av => av.ResetCanEditAggregate());
            partnerAggregates.ToList().ForEach(av => av.ResetCanEditAggregate());
        }

        #endregion

        private void AggregatesUpdated ( Object sender, EventArgs e ) {
            UpdateAggregateViews ( );
        }

        /// <summary>
        /// Returns the same automatic building setting as CanAddAggregate, as a bool instead of a
        /// Visibility.
        /// </summary>
        public bool AggregateAutoSetting
        {
            get
            {
                return myStorageSystemViewModel.GetAutoBuildAggrSetting().AutoAggregateBuild;
            }
        }
    }
}
