/*
 * Presents and edits the external disk shelves of one storage system taken from a parent
 * StorageViewModel. On construction it loads the shelf models and drives that the system's bound
 * platform supports, wraps the system's existing shelf groups and wires one add command per shelf
 * model. Each command picks that model's largest drive and feeds it through SelectedDriveType into
 * CreateNewOrUpdateShelfGroup, which adds shelves through the factory, optionally fills
 * aggregates, and then either merges into a matching group or appends a new wrapper. Any change to
 * ShelfGroupViews re-raises DiskDriveCapacitySummary, which is recomputed from the system's drives
 * on every read, and asks the parent to recheck the platform and its limits.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Linq;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Building;

using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;
using PostSharp;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// Keeps the shelf view state for the one system captured in the constructor; property
    /// notifications come from the aspect on the class, which is why the interface is reached
    /// through Post.Cast further down.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ShelfSummaryViewModel : IHaveOnPropertyChangedMethod
    {
        /// <summary>
        /// Serves as both the label and the dictionary key of the totals row, so it shares one key
        /// space with the drive descriptions built from type and RPM.
        /// </summary>
        private const string DriveDescriptionForTotal = "Totals";

        /// <summary>
        /// Set only in the constructor, so this view model keeps working on that system even if the
        /// parent later selects another.
        /// </summary>
        public StorageSystem SelectedStorageSystem { get; private set; }

        /// <summary>
        /// Replaced with a fresh collection on every call to CreateSupportedShelfDriveCollection,
        /// built from the shelves that suit the bound platform.
        /// </summary>
        public ObservableCollection<ShelfRow> SupportedShelves { get; private set; }

        public ObservableCollection<ShelfGroupViewModel> ShelfGroupViews { get; private set; }

        /// <summary>
        /// Each of these five collections is the map's entry for one shelf name, or null when the
        /// platform's map has no such shelf; the derived Is…Supported property listed beside it
        /// depends on it.
        /// </summary>
        [AlsoNotifyForDerivedProperties(
            "IsDS14MK2FCSupported")]
        public ObservableCollection<BoundedShelfDrive> SupportedDS14MK2FCDrives { get; private set; }


        [AlsoNotifyForDerivedProperties(
            "IsDS14MK4FCSupported")]
        public ObservableCollection<BoundedShelfDrive> SupportedDS14MK4FCDrives { get; private set; }

        [AlsoNotifyForDerivedProperties(
            "IsDS14MK2ATSupported")]
        public ObservableCollection<BoundedShelfDrive> SupportedDS14MK2ATDrives { get; private set; }

        [AlsoNotifyForDerivedProperties(
             "IsDS4243Supported")]
        public ObservableCollection<BoundedShelfDrive> SupportedDS4243Drives { get; private set; }

        [AlsoNotifyForDerivedProperties(
             "IsDS2246Supported")]
        public ObservableCollection<BoundedShelfDrive> SupportedDS2246Drives { get; private set; }


        public StorageViewModel MyStorageViewModel { get; private set; }

        /// <summary>
        /// Raised at the end of CreateSupportedShelfDriveCollection, after all five drive
        /// collections have been reassigned, and only when a handler is attached.
        /// </summary>
        public event EventHandler SupportedDriveUpdated;

        public ComposableCommand AddDS14MK2FCShelfCommand { get; private set; }

        public ComposableCommand AddDS14MK4FCShelfCommand { get; private set; }

        public ComposableCommand AddDS14MK2ATShelfCommand { get; private set; }

        public ComposableCommand AddDS4243ShelfCommand { get; private set; }

        public ComposableCommand AddDS2246ShelfCommand { get; private set; }

        /// <summary>
        /// Rebuilt from SelectedStorageSystem.AllDrives on every read; nothing is cached, so
        /// UpdateDiskDriveCapacitySummary only has to raise the change for bindings to read it
        /// again.
        /// </summary>
        public ObservableCollection<GroupedDriveCountAndCapacitySummary> DiskDriveCapacitySummary
        {
            get
            {
                var driveSummaryDict = new Dictionary<string, GroupedDriveCountAndCapacitySummary>();

                var totalDriveCountAndCapacitySummary = new GroupedDriveCountAndCapacitySummary
                {
                    DriveDescription = DriveDescriptionForTotal,
                    DriveCountAndCapacitySummary = new DriveCountAndCapacitySummary
                    {
                        DriveCountSummary = new DriveCountSummary(0, 0),
                        MarketingCapacity_GB = (GB)0m,
                        UsableCapacity_GiB = (GiB)0m
                    }
                };

                // With no drives the result holds just the zeroed totals row.
                if (SelectedStorageSystem.AllDrives == null || SelectedStorageSystem.AllDrives.Count == 0)
                {
                    driveSummaryDict.Add(DriveDescriptionForTotal, totalDriveCountAndCapacitySummary);
                    return new ObservableCollection<GroupedDriveCountAndCapacitySummary>(driveSummaryDict.Values);
                }
                 
                // Drives are grouped by their capacity summary, and each group's counts and
                // capacities come from the system's estimate for that summary and the group's
                // size.
                SelectedStorageSystem.AllDrives.GroupBy(d => d.CapacitySummary).ToList().ForEach(group =>
                {
                    var capacitySummary = SelectedStorageSystem.DetermineEstimatedDriveCountSummary(group.Key, @group.Count());
                    // The row key uses only drive type and RPM, so groups of different capacity
                    // but the same type and speed share one row.
                    var driveDescription = new DriveTypeByRPM(@group.Key.DriveType.ToString(), @group.Key.RotationalSpeed_kRPM).ToString();

                    var groupSummary = new GroupedDriveCountAndCapacitySummary
                    {
                        DriveDescription = driveDescription,
                        DriveCountAndCapacitySummary = capacitySummary
                    };

                    // Merge example: one group estimated at 1000 GB marketing and a second group
                    // of the same type and RPM at 500 GB give a single row of 1500 GB, with drive
                    // counts and usable GiB added up the same way.
                    if (!driveSummaryDict.ContainsKey(driveDescription))
                    {
                        driveSummaryDict.Add(driveDescription, groupSummary);
                    }
                    else
                    {
                        driveSummaryDict[driveDescription].DriveCountAndCapacitySummary.MarketingCapacity_GB +=
                            groupSummary.DriveCountAndCapacitySummary.MarketingCapacity_GB;

                        driveSummaryDict[driveDescription].DriveCountAndCapacitySummary.DriveCountSummary +=
                            groupSummary.DriveCountAndCapacitySummary.DriveCountSummary;

                        driveSummaryDict[driveDescription].DriveCountAndCapacitySummary.UsableCapacity_GiB +=
                            groupSummary.DriveCountAndCapacitySummary.UsableCapacity_GiB;
                    }


                    // Every group is added to the totals whether or not it merged into an existing
                    // row, so the totals equal the sum of all rows.
                    totalDriveCountAndCapacitySummary.DriveCountAndCapacitySummary.DriveCountSummary +=
                        groupSummary.DriveCountAndCapacitySummary.DriveCountSummary;

                    totalDriveCountAndCapacitySummary.DriveCountAndCapacitySummary.MarketingCapacity_GB =
                        totalDriveCountAndCapacitySummary.DriveCountAndCapacitySummary.MarketingCapacity_GB +
                        groupSummary.DriveCountAndCapacitySummary.MarketingCapacity_GB;

                    totalDriveCountAndCapacitySummary.DriveCountAndCapacitySummary.UsableCapacity_GiB =
                        totalDriveCountAndCapacitySummary.DriveCountAndCapacitySummary.UsableCapacity_GiB +
                        groupSummary.DriveCountAndCapacitySummary.UsableCapacity_GiB;
                });

                // The totals row is added after all drive rows.
                driveSummaryDict.Add(DriveDescriptionForTotal, totalDriveCountAndCapacitySummary);

                return new ObservableCollection<GroupedDriveCountAndCapacitySummary>(driveSummaryDict.Values);
            }
        }

        public bool IsDS14MK2FCSupported
        {
            get
            {
                // True only when the collection exists and holds at least one drive;
                // GetShelfSupportedDrives returns null for shelves the platform's map lacks.
                if (SupportedDS14MK2FCDrives == null || SupportedDS14MK2FCDrives.Count <= 0)
                    return false;
                return true;
            }
        }

        public bool IsDS14MK4FCSupported
        {
            get
            {
                if (SupportedDS14MK4FCDrives == null || SupportedDS14MK4FCDrives.Count <= 0)
                    return false;
                return true;
            }
        }


        public bool IsDS14MK2ATSupported
        {
            get
            {
                if (SupportedDS14MK2ATDrives == null || SupportedDS14MK2ATDrives.Count <= 0)
                    return false;
                return true;
            }
        }


        public bool IsDS4243Supported
        {
            get
            {
                if (SupportedDS4243Drives == null || SupportedDS4243Drives.Count <= 0)
                    return false;
                return true;
            }
        }

        public bool IsDS2246Supported
        {
            get
            {
                if (SupportedDS2246Drives == null || SupportedDS2246Drives.Count <= 0)
                    return false;
                return true;
            }
        }
        
        public ShelfSummaryViewModel(
            StorageViewModel storageViewModel)
        {
            MyStorageViewModel = storageViewModel;

            // The supported-drive collections, the shelf groups and the commands below all read
            // this system, so it must be set first.
            SelectedStorageSystem = storageViewModel.SelectedSystem;

            

            // Runs before the shelf groups are wrapped, and it also fills shelfDriveMap, which
            // GetShelfSupportedDrives needs.
            CreateSupportedShelfDriveCollection();

            if (SelectedStorageSystem.Shelves != null)
            {
                // Existing shelves and drives are regrouped by the factory and each group gets a
                // wrapper whose parent is this view model.
                ShelfGroupViews = new ObservableCollection<ShelfGroupViewModel>(WrapShelfGroupViewModelEnumerable(StorageSystemShelfGroupFactory.DeriveShelfGroupFromShelvesAndDrives(SelectedStorageSystem, false)));
            }
            else
            {
                ShelfGroupViews = new ObservableCollection<ShelfGroupViewModel>();
            }

            // Attached only after the initial fill, so loading existing groups does not trigger
            // the summary, platform and limit updates.
            ShelfGroupViews.CollectionChanged += ShelfGroupsCollectionChangedHandler;

            // Comes last, so that commands bound to Is…Supported see collections that are already
            // populated.
            AttachCommands();
        }

        private IEnumerable<ShelfGroupViewModel> WrapShelfGroupViewModelEnumerable(ObservableCollection<ShelfGroup> shelfGroups)
        {
            // The Select runs lazily; the ObservableCollection constructor that receives this
            // sequence enumerates it and creates the wrappers at that point.
            return new ShelfGroupViewModel[] {}.Concat(shelfGroups.Select(shelfGroup => new ShelfGroupViewModel(shelfGroup, this)));
        }

        public BoundedShelfDrive SelectedDriveType
        {
            get { return null; }
            // Each assignment adds shelves right away: two when the system is mirrored and one
            // otherwise, so picking a drive on a mirrored system adds a pair of shelves.
            set
            {
                selectedDriveType = value;
                var numberOfShelves = SelectedStorageSystem.IsMirrored() ? 2 : 1;
                CreateNewOrUpdateShelfGroup(value, numberOfShelves);
            }
        }

        /// <summary>
        /// Returns null and changes nothing when no drive is given; otherwise it returns the
        /// wrapper that now holds the new shelves.
        /// </summary>
        public ShelfGroupViewModel CreateNewOrUpdateShelfGroup(BoundedShelfDrive swbDrive, int numberOfShelves)
        {
            if (swbDrive != null)
            {
                var autoBuildAggrSetting = GetAutoBuildAggrSetting();

                // The factory adds the shelves and drives to the system model itself, before any
                // view wrapper exists for them.
                var newShelfGroup = StorageSystemShelfGroupFactory.AddExternalShelfAndDrives(SelectedStorageSystem, swbDrive, numberOfShelves, autoBuildAggrSetting);

                // When auto-build is on, the new drives are put into aggregates under the
                // configured root aggregate, and the parent's aggregate views are refreshed to
                // show them.
                if (autoBuildAggrSetting.AutoAggregateBuild)
                {
                    var aggregateBuilder = new AggregateBuilder(SelectedStorageSystem);
                    aggregateBuilder.FillWithAggregates(autoBuildAggrSetting.RootAggregate);

                    MyStorageViewModel.SelectedAggregates.UpdateAggregateViews();

                }

                // SingleOrDefault throws if more than one wrapper holds an equal group, so at most
                // one wrapper per group must exist.
                var existingShelfGroup =
                        ShelfGroupViews.Where(sg => sg.MyShelfGroup.Equals(newShelfGroup)).SingleOrDefault();


                // Shelves that join an existing group leave ShelfGroupViews unchanged and raise no
                // CollectionChanged, so the summary and that wrapper's NumberOfShelves are
                // refreshed by hand here.
                if (existingShelfGroup != null)
                {
                    newShelfGroup.Shelves.ToList().ForEach(s =>
                    {
                        existingShelfGroup.MyShelfGroup.Shelves.Add(s);
                        
                    });
                    


                    UpdateDiskDriveCapacitySummary();
                    ((IHaveOnPropertyChangedMethod)existingShelfGroup).OnPropertyChanged("NumberOfShelves");
                    return existingShelfGroup;
                }

                var shelfGroupViewModel = new ShelfGroupViewModel(newShelfGroup, this);
                // Adding raises CollectionChanged, and the handler then refreshes the summary, the
                // platform and the limit check.
                ShelfGroupViews.Add(shelfGroupViewModel);

                return shelfGroupViewModel;


            }
            return null;
        }

        /// <summary>
        /// Runs on every add, remove or reset of ShelfGroupViews, in this order: summary, supported
        /// platform, over-limit check.
        /// </summary>
        public void ShelfGroupsCollectionChangedHandler(object sender, NotifyCollectionChangedEventArgs args)
        {
            UpdateDiskDriveCapacitySummary();
            MyStorageViewModel.GetSupportedBoundPlatformWhenShelfGroupCollectionChanged();
            MyStorageViewModel.CheckOverLimit();
        }

        public void DeleteShelf(ShelfGroupViewModel shelfGroupViewModel)
        {
            // The model is changed before the view collection, so the summary recomputed by the
            // CollectionChanged handler already counts the drives as gone.
            DriveDeleteHelper.RemoveShelfAndDrives(shelfGroupViewModel.MyShelfGroup);
            ShelfGroupViews.Remove(shelfGroupViewModel);
        }

        /// <summary>
        /// Safe to call again; each call rebuilds the rows and the map from the platform currently
        /// bound.
        /// </summary>
        public void CreateSupportedShelfDriveCollection()
        {
            SupportedShelves = new ObservableCollection<ShelfRow>(BoundedShelfDriveForNewSystem.GetCompatibleShelves(SelectedStorageSystem.BoundPlatformIfKnown));

            shelfDriveMap = BoundedShelfDriveForNewSystem.CreateShelfSWBDriveMapForStorageSystem(
                SelectedStorageSystem.BoundPlatformIfKnown);

            // The properties still point to the previous map's collections at this point, so those
            // are emptied before the properties are moved to the new map's entries.
            ClearSupportedDrives();

            SupportedDS14MK2FCDrives = GetShelfSupportedDrives("DS14-Mk2-FC");
            SupportedDS14MK4FCDrives = GetShelfSupportedDrives("DS14-Mk4-FC");
            SupportedDS14MK2ATDrives = GetShelfSupportedDrives("DS14-Mk2-AT");
            SupportedDS4243Drives = GetShelfSupportedDrives("DS4243");

            SupportedDS2246Drives = GetShelfSupportedDrives("DS2246");

            if (SupportedDriveUpdated != null)
                SupportedDriveUpdated(this, EventArgs.Empty);
        }

        /// <summary>
        /// Matches by ShelfGroupUniqueName rather than by Equals; a match only gets its shelf count
        /// copied, while a new group is wrapped and appended, which also fires the collection
        /// handler.
        /// </summary>
        public void ShelfAddedByAggregate(ShelfGroup shelfGroup)
        {
            var existingShelfGroupView = ShelfGroupViews.Where(sg => sg.MyShelfGroup.ShelfGroupUniqueName == shelfGroup.ShelfGroupUniqueName);

            if (existingShelfGroupView.Count() > 0)
            {
                 // SingleOrDefault throws if two wrappers share the unique name.
                 existingShelfGroupView.SingleOrDefault().NumberOfShelves = shelfGroup.NumberOfShelves;             
            }
            else
            {
                var shelfGroupViewModel = new ShelfGroupViewModel(shelfGroup, this);
                ShelfGroupViews.Add(shelfGroupViewModel);

            }

            UpdateDiskDriveCapacitySummary();
        }



        private void AttachCommands()
        {
            // Each command gets this object as a change-notification source together with the name
            // of its matching Is…Supported property.
            AddDS14MK2FCShelfCommand = new ComposableCommand(DS14MK2FCButtonPressed,
                                                             Post.Cast<ShelfSummaryViewModel, INotifyPropertyChanged>(this),
                                                             "IsDS14MK2FCSupported");

            AddDS14MK4FCShelfCommand = new ComposableCommand(DS14MK4FCButtonPressed,
                                                             Post.Cast<ShelfSummaryViewModel, INotifyPropertyChanged>(this),
                                                             "IsDS14MK4FCSupported");

            AddDS14MK2ATShelfCommand = new ComposableCommand(DS14MK2ATButtonPressed,
                                                             Post.Cast<ShelfSummaryViewModel, INotifyPropertyChanged>(this),
                                                             "IsDS14MK2ATSupported");
            AddDS4243ShelfCommand = new ComposableCommand(DS4243ButtonPressed,
                                                             Post.Cast<ShelfSummaryViewModel, INotifyPropertyChanged>(this),
                                                             "IsDS4243Supported");
            AddDS2246ShelfCommand = new ComposableCommand(DS2246ButtonPressed,
                                                             Post.Cast<ShelfSummaryViewModel, INotifyPropertyChanged>(this),
                                                             "IsDS2246Supported");
        }

        /// <summary>
        /// Picks the drive with the largest marketing capacity; with ties, the one listed last
        /// wins, and an empty collection yields null, which adds nothing.
        /// </summary>
        private void DS14MK2FCButtonPressed()
        {
            SelectedDriveType = SupportedDS14MK2FCDrives.ToList().OrderBy(d => d.DriveRow.MarketingCapacity_GB)
                .LastOrDefault();
        }

        private void DS14MK4FCButtonPressed()
        {
            SelectedDriveType = SupportedDS14MK4FCDrives.ToList().OrderBy(d => d.DriveRow.MarketingCapacity_GB)
                .LastOrDefault();
        }


        private void DS14MK2ATButtonPressed()
        {
            SelectedDriveType = SupportedDS14MK2ATDrives.ToList().OrderBy(d => d.DriveRow.MarketingCapacity_GB)
                .LastOrDefault();
        }

        private void DS4243ButtonPressed()
        {
            SelectedDriveType = SupportedDS4243Drives.ToList().OrderBy(d => d.DriveRow.MarketingCapacity_GB)
                .LastOrDefault();
        }

        private void DS2246ButtonPressed()
        {
            SelectedDriveType = SupportedDS2246Drives.ToList().OrderBy(d => d.DriveRow.MarketingCapacity_GB)
                .LastOrDefault();
        }

        /// <summary>
        /// The null checks cover the first call, when no drive collections have been assigned yet.
        /// </summary>
        private void ClearSupportedDrives()
        {
            if (SupportedDS14MK2ATDrives != null)
                SupportedDS14MK2ATDrives.Clear();

            if (SupportedDS14MK2FCDrives != null)
                SupportedDS14MK2FCDrives.Clear();

            if (SupportedDS14MK4FCDrives != null)
                SupportedDS14MK4FCDrives.Clear();

            if (SupportedDS2246Drives != null)
                SupportedDS2246Drives.Clear();

            if (SupportedDS4243Drives != null)
                SupportedDS4243Drives.Clear();
        }

        /// <summary>
        /// For undoing
        /// </summary>
        public void UpdateShelfGroupViews()
        {
            // The collection is replaced outright, so the handler must be attached again; building
            // it this way raises no CollectionChanged, hence the explicit summary update.
            ShelfGroupViews = new ObservableCollection<ShelfGroupViewModel>(WrapShelfGroupViewModelEnumerable(StorageSystemShelfGroupFactory.DeriveShelfGroupFromShelvesAndDrives(SelectedStorageSystem, false)));
            ShelfGroupViews.CollectionChanged += ShelfGroupsCollectionChangedHandler;

            UpdateDiskDriveCapacitySummary();
        }

        public void UpdateDiskDriveCapacitySummary()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("DiskDriveCapacitySummary");
            MyStorageViewModel.CheckOverLimit();
        }

        /// <summary>
        /// Returns the map's own collection instance, not a copy; shelfDriveMap must already be
        /// filled by CreateSupportedShelfDriveCollection.
        /// </summary>
        public ObservableCollection<BoundedShelfDrive> GetShelfSupportedDrives(string shelfName)
        {
            if (shelfDriveMap.ContainsKey(shelfName))
                return shelfDriveMap[shelfName];

            return null;
        }

        private AutoAggregateBuildSetting GetAutoBuildAggrSetting()
        {
            // The auto-aggregate setting is looked up per system in the workspace settings, so
            // different systems can have different settings.
            return MyStorageViewModel.WorkSpaceViewMode.MySWBSetting.GetSystemAutoAggrBuildSetting(SelectedStorageSystem);
        }

        private BoundedShelfDrive selectedDriveType;

        /// <summary>
        /// Keys are shelf names such as "DS2246"; values are the drives that shelf supports on the
        /// bound platform.
        /// </summary>
        private Dictionary<string, ObservableCollection<BoundedShelfDrive>> shelfDriveMap;



        #region IHaveOnPropertyChangedMethod Members

        public event PropertyChangedEventHandler PropertyChanged;



        protected virtual void OnPropertyChanged(string propertyName)
        {
            var handler = PropertyChanged;
            if (handler != null) handler(this, new PropertyChangedEventArgs(propertyName));
        }

        void IHaveOnPropertyChangedMethod.OnPropertyChanged(string propertyName)
        {
            OnPropertyChanged(propertyName);
        }

        #endregion
    }
}
