/*
 * Manages one group of identical shelves through three user actions: choosing the drive model,
 * changing the shelf count, and deleting the group. Each action first asks DriveDeleteHelper
 * whether the affected drives may be removed. It then deletes drives through the helper, adds
 * shelves through StorageSystemShelfGroupFactory, and refreshes the aggregate and summary views. A
 * rejected drive choice is undone by writing the backing field directly in a deferred dispatcher
 * callback and raising "MyDrive" by hand, so the selector shows the old drive again without
 * rerunning the setter. The constructor subscribes to the summary's drive-list updates and to the
 * last controller's license collection.
 */
using System;
using System.Linq;
using System.Windows;
using System.Windows.Threading;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using PostSharp;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Model.Things;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.Resources;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// Manual notifications elsewhere cast this object to IHaveOnPropertyChangedMethod through
    /// Post.Cast, which relies on this aspect.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ShelfGroupViewModel
    {
        private ShelfSummaryViewModel myShelfSummaryViewModel;
        private StorageSystem system;
        private StorageViewModel myStorageViewModel;
        /// <summary>
        /// Backing field for MyDrive. Reverts and refreshes write it directly so the
        /// delete-and-rebuild logic in the setter does not run.
        /// </summary>
        private BoundedShelfDrive myDrive;

        public ShelfGroup MyShelfGroup { get; private set; }
        public String ShelfModelName { get; private set; }
        public ObservableCollection<BoundedShelfDrive> AvailableDriveSelections { get; private set; }
        public ComposableCommand DeleteCommand { get; private set; }

        public ShelfGroupViewModel(ShelfGroup shelfGroup, ShelfSummaryViewModel shelfSummaryViewModel)
        {
            this.MyShelfGroup = shelfGroup;
            this.myShelfSummaryViewModel = shelfSummaryViewModel;
            // Must be set before GetAutoBuildAggrSetting is used, since that method reads settings
            // through it.
            myStorageViewModel = myShelfSummaryViewModel.MyStorageViewModel;
            this.system = shelfSummaryViewModel.SelectedStorageSystem;
            this.ShelfModelName = shelfGroup.ShelfModelName;
            this.AvailableDriveSelections = myShelfSummaryViewModel.GetShelfSupportedDrives(this.ShelfModelName);
            myDrive = shelfGroup.Drive;
            // Where WPF cannot be loaded (Mono) the lookup fails and the group carries no picture.
            try
            {
                this.Image = new Func<object>(() => ShelfImages.GetShelfImageByNameWithFallback(this.MyShelfGroup.Drive.ShelfRow.ShelfName))();
            }
            catch (System.IO.FileNotFoundException)
            {
            }
            // Whenever the summary reports new supported drives, the selection list is rebuilt for
            // this shelf model.
            myShelfSummaryViewModel.SupportedDriveUpdated += (sender, args) => UpdateDriveSelection();
            
            // A license change can change whether the system is mirrored, so MinimumShelfNumber is
            // re-announced.
            this.system.Controllers.LastOrDefault().Licenses.CollectionChanged += LicenseChanged;
            AttachCommands();
        }

        public object Image { get; set; }
        public BoundedShelfDrive MyDrive
        {
            get
            {
                return myDrive;
            }
            set
            {
                // A null selection is ignored and the current drive stays.
                if (value == null)
                    return;
                var origValue = this.myDrive;
                // Assigned before the checks so that the exists lambda compares against the newly
                // chosen drive.
                this.myDrive = value;
                // check if any resource allocated to 
                DriveDeleteHelper driveDeleteHelper = new DriveDeleteHelper(system, GetAutoBuildAggrSetting());
                // Every shelf in the group is tested, because changing the drive replaces the
                // drives on all of them.
                if (!driveDeleteHelper.CanDriveDeleted(MyShelfGroup, MyShelfGroup.NumberOfShelves))
                {
                    // Queued at ContextIdle so it runs after the current binding update has
                    // finished. It then puts back the old drive and notifies, and the control
                    // shows the previous choice.
                    System.Windows.Application.Current.Dispatcher.BeginInvoke(
                          new Action(() => { this.myDrive = origValue; Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("MyDrive"); }),
                          DispatcherPriority.ContextIdle, null);
                }
                else
                {
                    bool isExists = false;
                    Action<DriveRow, ShelfRow> exists = (driveRow, shelfRow) =>
                    {
                        if (driveRow == this.myDrive.DriveRow && shelfRow == this.myDrive.ShelfRow)
                        {
                            isExists = true;
                        }
                    };
                    // Scans every drive on every shelf in the system for the same DriveRow and
                    // ShelfRow pair. This group's shelves still carry the old drive, so a match
                    // means another shelf already uses the chosen model.
                    system.Shelves.ToList().ForEach(d => { d.Drives.ToList().ForEach(e => exists(e.PhysicalModelIfKnown, d.ShelfModelIfKnown)); });

                    // The merge prompt appears only when a match exists. If there is no match, or
                    // the user answers Yes, the change goes ahead.
                    if (isExists && MessageBox.Show("The shelf with the Disk model selected is already exist, Do you want to merge them?",
                            "Exists", MessageBoxButton.YesNo) == MessageBoxResult.No)
                    {
                        System.Windows.Application.Current.Dispatcher.BeginInvoke(
                                      new Action(() => { this.myDrive = origValue; Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("MyDrive"); }),
                                      DispatcherPriority.ContextIdle, null);
                        return;
                    }

                    // Captured first because NumberOfShelves reads from the group that the next
                    // line deletes drives from.
                    int origNoShelves = NumberOfShelves;
                    driveDeleteHelper.DeleteDrivesAndReAllocateAggregateIfNeeded(MyShelfGroup, MyShelfGroup.NumberOfShelves);
                    // The group is replaced by a new one with the same shelf count built on the
                    // chosen drive.
                    MyShelfGroup = Model.StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(MyShelfGroup.StorageSystem, value, origNoShelves, GetAutoBuildAggrSetting());
                    myShelfSummaryViewModel.UpdateShelfGroupViews();
                    myStorageViewModel.SelectedAggregates.UpdateAggregateViews();
                }
            }
        }
        public int NumberOfShelves
        {
            get { return MyShelfGroup.NumberOfShelves; }

            set
            {
                // Values below 1 are dropped with no change.
                if (value < 1)
                    return; // don't allow empty shelves

                // For example, going from 2 to 5 asks the factory for 3 new shelves with the
                // current drive and moves them into this group.
                if (value > MyShelfGroup.NumberOfShelves)
                {
                    // add number of shelves
                    Model.StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(
                        MyShelfGroup.StorageSystem, MyDrive, value - MyShelfGroup.NumberOfShelves, GetAutoBuildAggrSetting())
                        .Shelves.ToList().ForEach(s => MyShelfGroup.Shelves.Add(s));
                }
                else if (value < MyShelfGroup.NumberOfShelves)
                {
                    // remove number of shelves
                    // check if any resource allocated to 
                    int shelvesToRemove = MyShelfGroup.NumberOfShelves - value;

                    DriveDeleteHelper driveDeleteHelper = new DriveDeleteHelper(system, GetAutoBuildAggrSetting());
                    // Going from 4 to 1 asks to remove 3 shelves. If the helper refuses, the
                    // method returns before any view refresh.
                    if (driveDeleteHelper.CanDriveDeleted(MyShelfGroup, shelvesToRemove))
                    {
                        driveDeleteHelper.DeleteDrivesAndReAllocateAggregateIfNeeded(MyShelfGroup, shelvesToRemove);
                    }
                    else
                    {
                        return;
                    }

                }
                // Reached after an add, after a successful removal, or when the value is
                // unchanged.
                myStorageViewModel.SelectedAggregates.UpdateAggregateViews();
                myShelfSummaryViewModel.UpdateDiskDriveCapacitySummary();
            }
        }

        public int MinimumShelfNumber
        {
            get
            {
                // A mirrored system needs at least two shelves. Any other system needs one.
                return this.system.IsMirrored() ? 2 : 1;
            }
        }

        private void AttachCommands()
        {
            this.DeleteCommand = new ComposableCommand(DeleteButtonPressed);
        }

        /// <summary>
        /// Checks that the drives can be removed, asks the user to confirm, then deletes all of the
        /// group's shelves. It also adjusts the auto-aggregate setting and removes this view from
        /// the summary.
        /// </summary>
        public void DeleteButtonPressed()
        {
            // check if any resource allocated to 
            DriveDeleteHelper driveDeleteHelper = new DriveDeleteHelper(system, GetAutoBuildAggrSetting());
            if (!driveDeleteHelper.CanDriveDeleted(MyShelfGroup, MyShelfGroup.NumberOfShelves))
                return;

            if (MessageBox.Show("Are you sure you want to delete the Disk Shelf?",
                    "Delete", MessageBoxButton.YesNo) == MessageBoxResult.No)
                return;

            driveDeleteHelper.DeleteDrivesAndReAllocateAggregateIfNeeded(MyShelfGroup, MyShelfGroup.NumberOfShelves);
            // After delete check Auto Aggregate build enabled for embedded storage
            if (system.IsEmbedded())
            {
                // No non-embedded shelves remain, so only embedded storage is left.
                if (system.Shelves.Where(s => { return !s.IsEmbedded; }).Count() == 0)
                {
                    AutoAggregateBuildSetting build = myStorageViewModel.GetAutoBuildAggrSetting();
                    if (build.AutoAggregateBuild && build.RootAggregate)
                    {
                        // Root aggregate building is turned off, written back to the workspace
                        // settings, and announced to the options view as "RootAggr".
                        build.RootAggregate = false;                       
                        myStorageViewModel.WorkSpaceViewMode.MySWBSetting.SetAutoAggrBuild(system, build);
                        ((IHaveOnPropertyChangedMethod)(object)myStorageViewModel.SelectedOptions).OnPropertyChanged("RootAggr");
                    }
                }
            }
            myStorageViewModel.SelectedAggregates.UpdateAggregateViews();
            // Removing this object from the summary's collection takes the group off the screen.
            myShelfSummaryViewModel.ShelfGroupViews.Remove(this);
        }

        private void UpdateDriveSelection()
        {
            var origValue = this.myDrive;

            // The list is rebuilt for the same shelf model and announced.
            this.AvailableDriveSelections = myShelfSummaryViewModel.GetShelfSupportedDrives(this.ShelfModelName);
            Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("AvailableDriveSelections");
            // Deferred until the new list is in place. MyDrive is announced first as null and then
            // as the original value, which makes a bound selector re-read the current drive
            // against the new items.
            Application.Current.Dispatcher.BeginInvoke(
                  new Action(() => { this.myDrive = null; Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("MyDrive"); this.myDrive = origValue; Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("MyDrive"); }),
                  DispatcherPriority.ContextIdle,
                  null);
        }

        private AutoAggregateBuildSetting GetAutoBuildAggrSetting()
        {
            // Read fresh on each call, so the latest per-system setting is always used.
            return myStorageViewModel.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(system);
        }

        private void LicenseChanged(object sender, NotifyCollectionChangedEventArgs args)
        {
            // Only a notification is raised. The minimum is recomputed by its getter.
            Post.Cast<ShelfGroupViewModel, IHaveOnPropertyChangedMethod>(this).OnPropertyChanged("MinimumShelfNumber");
        }
    }
}
