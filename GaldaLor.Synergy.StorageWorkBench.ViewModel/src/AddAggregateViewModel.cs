/*
 * Backs the dialog that adds a new disk aggregate to a controller or edits an existing one. The
 * constructor fills the drive model list from attached or compatible drives and picks Add or
 * Update mode from the aggregate argument. It then fixes mirroring and snap reserve and builds an
 * AggregateLimitFinder. That limiter holds the live drive count, RAID type, RAID size and
 * aggregate type, and every change to it flows through HandleLimiterChanges, which rebalances the
 * RAID size and raises the dependent notifications. This class shows drive counts doubled when
 * sync mirrored and stores per-plex counts in the limiter. On accept it validates, adds shelves
 * for missing drives after a confirm dialog, then builds or updates the aggregate, raises the
 * matching event and closes the dialog through the mediator.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows;
using System.Windows.Input;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.ViewModelSupport;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.StorageWorkBench.Util;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    /// <summary>
    /// The class does not implement IHaveOnPropertyChangedMethod itself, so every cast of this to
    /// that interface depends on this attribute supplying it; AlsoNotifyForDerivedProperties on a
    /// property also raises the named dependent properties.
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class AddAggregateViewModel : DependencyObject, IDataErrorInfo
    {
        #region ValidationLogic
        /// <summary>
        /// An empty value means no name was typed, and the AggregateName getter then substitutes
        /// the controller's next uncontested "aggr" name on every read.
        /// </summary>
        private string name = string.Empty;

        /// <summary>
        /// Performs no check itself; it only makes bound views re-query Error and
        /// IsAddButtonEnabled after the name changes.
        /// </summary>
        private void ValidateAggregateName()
        {
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("Error");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsAddButtonEnabled");
        }

        #region IDataErrorInfo Members

        public string Error
        {
            get
            {
                if (this.AggregateName != null)
                {
                    // The name must start with a letter and contain only letters, digits,
                    // whitespace, hyphens and underscores, ignoring case: "aggr_1" returns null,
                    // while "1aggr" and "ag#1" both return "Error".
                    if (!Regex.IsMatch(this.AggregateName, "^[a-z].*", RegexOptions.IgnoreCase) || !Regex.IsMatch(this.AggregateName, "^([a-z0-9\\s\\-_]*)$", RegexOptions.IgnoreCase))
                    {
                        
                        return "Error";
                    }
                    else
                    {
                        
                        return null;
                    }
                }
                else
                {
                    return "Error";
                }
                
            }
        }

        /// <summary>
        /// Only AggregateName yields a message, and later checks overwrite earlier ones. For "a#"
        /// the start check passes and the special-character message wins. For "1a#" the last check
        /// is skipped because the name does not start with a letter, so the start message stays.
        /// For an empty string the required message stays, because the allowed-character pattern
        /// matches an empty string.
        /// </summary>
        public string this[string propertyName]
        {
            get
            {
                string message = string.Empty;
                switch (propertyName)
                {
                    case "AggregateName":
                        if (string.IsNullOrEmpty(this.AggregateName))
                        {
                            message = "Aggregate Name is required";
                        }
                        else if (!Regex.IsMatch(this.AggregateName, "^[a-z].*", RegexOptions.IgnoreCase))
                        {
                            message = "Aggregate Name should start with alphabet";
                        }
                        if (!Regex.IsMatch(this.AggregateName, "^([a-z0-9\\s\\-_]*)$", RegexOptions.IgnoreCase) && Regex.IsMatch(this.AggregateName, "^[a-z]", RegexOptions.IgnoreCase))
                        {
                            message = "Special characters not allowed.";
                        }
                        break;
                   

                }
                return message;
            }
        }

        #endregion
        #endregion


        private Controller controller;
        private StorageViewModel myStorageViewModel;
        private readonly ActionMode actionMode;
        private AggregateLimitFinder aggregateLimiter;
        /// <summary>
        /// Every assignment subscribes HandleLimiterChanges to the new limiter, so always replace
        /// the limiter through this property rather than the field or its changes will stop
        /// updating the dialog.
        /// </summary>
        public AggregateLimitFinder AggregateLimiter
        {
            get { return aggregateLimiter; }
            private set
            {
                aggregateLimiter = value;
                aggregateLimiter.PropertyChanged += HandleLimiterChanges;
            }
        }

        /// <summary>
        /// Runs on any limiter property change. Example: 20 drives with RAID size 16 gives an
        /// effective size of 10, meaning two even groups, so the warning appears. With 32 drives
        /// and size 16 the sizes match and the warning clears.
        /// </summary>
        public void HandleLimiterChanges(object sender, PropertyChangedEventArgs e)
        {
            effectiveRaidSize = DetermineEffectiveRaidSize();

            if (effectiveRaidSize != aggregateLimiter.SelectedRaidSize)
            {
                Warning = "raid size is lowered in order to create an even RAID group layout";
            }
            else
            {
                Warning = String.Empty;
            }

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateSummary");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsMaxSizeAggregateEnabled");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsAddButtonEnabled");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("EffectiveRaidSize");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("DeficiencyCountAfterRaidBalancing");
        }

        private AggregateBuilder aggregateBuilder;
        public Aggregate Aggregate { get; private set; }
        public string Header { get; private set; }
        public StorageSystem System { get; private set; }

        private bool isDriveCountValid;
        public ShelfRow AddDriveWithSuchShelfIfNeeded { get; set; }
        public string DriveCountStrColor { get; set; }
        /// <summary>
        /// Setting the flag also picks the colour string the drive count text uses, black when
        /// valid and red when not.
        /// </summary>
        public bool IsDriveCountValid { 
            get { return isDriveCountValid; }
            set 
            {
                isDriveCountValid = value;
                if (isDriveCountValid)
                    DriveCountStrColor = "black";
                else
                    DriveCountStrColor = "red";
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsAddButtonEnabled");
            }
        }

        /// <summary>
        /// Returns the value cached by HandleLimiterChanges and the constructor; it is not
        /// recomputed on read.
        /// </summary>
        public int EffectiveRaidSize
        {
            get
            {
                return effectiveRaidSize;
            }
        }

        /// <summary>
        /// Counts the drives needed to fill the last RAID group, using the limiter's per-plex
        /// count. Example: 21 drives gives an effective size of 11, 21 % 11 = 10, so 1 more drive
        /// is needed; 20 drives with size 10 gives 0.
        /// </summary>
        public int DeficiencyCountAfterRaidBalancing
        {
            get
            {
                int remainderCount = aggregateLimiter.SelectedDriveCount % EffectiveRaidSize;

                if (remainderCount == 0) return 0;

                return EffectiveRaidSize - remainderCount;
            }
        }

        private int effectiveRaidSize;

        /// <summary>
        /// Set once in the constructor, visible only when the system already has drives.
        /// </summary>
        private Visibility isDisksAttached;
        public Visibility IsDisksAttached
        {
            get { return isDisksAttached; }
            set { isDisksAttached = value; }
        }

        private bool isAutomaticalModel;

        public event EventHandler AddAggregateAccepted;

        public event EventHandler EditAggregateAccepted;

        private DriveSummary selectedDrive;

        public Visibility ShowSlider
        {
            get
            {
                if (isAutomaticalModel)
                    return Visibility.Visible;
                return Visibility.Collapsed;
            }
        }

        /// <summary>
        /// Switching on resets the RAID size to the best practice and seeds the requested size from
        /// the current estimate. That estimate is converted from TiB to TB and truncated by the int
        /// cast, so 12.9 becomes 12. The field is written directly, so the drive count is not
        /// recomputed from the rounded size.
        /// </summary>
        [AlsoNotifyForDerivedProperties("ShowSlider")]
        public bool IsAutomaticalMode
        {
            get
            {
                return isAutomaticalModel;
            }
            set
            {
                if (value && aggregateLimiter != null)
                {
                    this.AggregateLimiter.SelectedRaidSize = AggregateLimiter.RaidSizeBestPractice;
                    this.requestedAggregateSize = (int)(decimal)(WrappedDecimal)(TB)(TiB)AggregateSummary.AggregateSize;
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("RaidSizeSettingDefault");
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("RequestedAggregateSize");
                }
                
                isAutomaticalModel = value;
                // Setting an empty name leaves the AggregateName getter to supply the generated
                // name on read.
                AggregateName = value ? controller.GetNextUncontestedAggregateName("aggr") : string.Empty;
            }
        }

        public string Mode
        {
            // Yields "Add" or "Update" from the mode fixed in the constructor.
            get { return Enum.GetName(typeof(ActionMode), this.actionMode); }
        }

        public string ControllerName
        {
            get { return this.controller.Name; }
        }

        public string AggregateName
        {
            get { return name == string.Empty ? controller.GetNextUncontestedAggregateName("aggr") : name; }
            set { name = value; ValidateAggregateName(); }
        }

        private ObservableCollection<DriveSummary> diskModelSelections;

        /// <summary>
        /// Treats the requested number as TB, converts it to GiB and asks for the fewest drives
        /// giving that capacity with the selected RAID type. Spares are zeroed so only live drives
        /// count, and the result is capped at the available maximum.
        /// </summary>
        private void SetDiskQuantityBasedOnRequestedSize()
        {
            DriveCountSummary driveCountSummary = PerformsRAIDCalculations.FewestLiveDrivesSatisfyingCapacityRequirementBasedOnRaidType(SelectedDrive, (GiB)(TiB)(TB)(decimal)requestedAggregateSize, System.BoundPlatformIfKnown, aggregateLimiter.SelectedRaidType, 1);

            driveCountSummary.PolicyBasedSpareCount = 0;

            this.SelectedDriveCount = Math.Min(SyncMirrored ? driveCountSummary.TotalCount * 2 : driveCountSummary.TotalCount, GetMaximumDrivesCountAvailable());
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedDriveCount");
        }

        /// <summary>
        /// Steps down from the limiter's largest count until the last group is empty or at least
        /// the RAID minimum. Example: largest 98, size 16, minimum 3: 98 leaves 2, 97 leaves 1, and
        /// 96 leaves 0, so 96 is returned; a largest count of 100 leaves 4 and is kept.
        /// </summary>
        public int DetermineMaxDiskCount()
        {
            var currentMaxPartionCount = aggregateLimiter.LargestPossibleDriveCount;

            while (currentMaxPartionCount % aggregateLimiter.SelectedRaidSize != 0 &&
                   (currentMaxPartionCount % aggregateLimiter.SelectedRaidSize) < aggregateLimiter.RaidSizeMinimum)
            {
                currentMaxPartionCount--;
            }
            return currentMaxPartionCount;
        }

        private void InitializeAggregateLimiter(Aggregate aggregate, DriveSummary selectedDrive)
        {
            // In Add mode the limiter is assigned before the drive count is set, because
            // GetMaximumDrivesCountAvailable reads the limiter's largest possible count.
            if (aggregate == null)
            {
                AggregateLimiter = new AggregateLimitFinder(System.BoundPlatformIfKnown, selectedDrive);
                this.SelectedDriveCount = GetMaximumDrivesCountAvailable();
            }
            else
            {
                // The initializer values are set before the AggregateLimiter setter subscribes the
                // handler, so they trigger no rebalancing; the constructor computes the effective
                // size afterwards. A mirrored aggregate's drive list holds both plexes, so it is
                // halved to the per-plex count the limiter keeps.
                AggregateLimiter = new AggregateLimitFinder(System.BoundPlatformIfKnown, selectedDrive)
                {
                    SelectedAggregateType = this.Aggregate.AggrType,
                    SelectedRaidType = this.Aggregate.RAIDType,
                    SelectedDriveCount = this.Aggregate.IsSyncMirrored == true ? this.Aggregate.Drives.Count / 2 : this.Aggregate.Drives.Count,
                    SelectedRaidSize = this.Aggregate.RaidSize
                };
            }
        }

        public string PreferedRaidSizeRangeNote
        {
            get { return string.Format("Prefered Range: {0} - {1}", aggregateLimiter.RAIDBounds.LowestPreferred, aggregateLimiter.RAIDBounds.HighestPreferred); }
        }

        public string BestPracticeRaidSizeNote
        {
            get { return string.Format("Best Practice: {0}", aggregateLimiter.RaidSizeBestPractice); }
        }

        /// <summary>
        /// Returns the first drive group on this controller whose overall summary equals the
        /// selected drive model, or null when none matches.
        /// </summary>
        MatchedDriveGroup GetPoolsForMatchedDriveSize()
        {
            return aggregateBuilder.GetDriveGroupsForController(controller).ToList().Where(mp => mp.GetOverallDriveSummary().Equals(this.selectedDrive)).FirstOrDefault();
        }

        /// <summary>
        /// Builds a fresh aggregate from the matching pool using the displayed drive count, which
        /// includes both plexes when mirrored, along with the mirror multiplier. The 32-bit flag
        /// and mirroring are then applied to the result.
        /// </summary>
        private Aggregate BuildAggregate()
        {
            MatchedDriveGroup pool = GetPoolsForMatchedDriveSize();
            int mirrorMultiplicand = this.SyncMirrored ? 2 : 1;
            NewAggregateAssignmentPlan plan = aggregateBuilder.BuildNewAggregatePlan(
                pool,
                aggregateLimiter.SelectedRaidType,
                aggregateLimiter.SelectedRaidSize,
                this.SelectedDriveCount,
                aggregateLimiter.SelectedAggregateType,
                0,
                mirrorMultiplicand);

            Aggregate aggr = plan.CreatePlannedAggregateAndPolicySpares(
                AggregateName);

            aggr.AggrType = this.Is32Bit ? AggregateType.B32 : AggregateType.B64;
            aggr.IsSyncMirrored = this.SyncMirrored;

            //Convert percent to proportion when building
            aggr.SnapReserve = (decimal)SnapReservePercent / 100;
            // Snap reserve is stored as a proportion, so 5 percent becomes 0.05.
            return aggr;
        }

        /// <summary>
        /// AcceptAddAggregate reads AddDriveWithSuchShelfIfNeeded right after this returns, so the
        /// dialog must have stored the chosen shelf on this view model by then; a null value
        /// abandons the accept.
        /// </summary>
        private void ShowAddDriveConfirmDialog()
        {
            AddDriveConfirmDialogViewModel addDriveConfirmDialogViewModel = new AddDriveConfirmDialogViewModel(this);
            Mediator.Instance.NotifyColleagues(ViewModelMessages.ShowAddDriveConfirmDialog, addDriveConfirmDialogViewModel);
        }

        private ICommand acceptAddAggregateCommand;

        public ICommand AcceptAddAggregateCommand
        {
            get { return acceptAddAggregateCommand; }
            set { acceptAddAggregateCommand = value; }
        }

        /// <summary>
        /// Always true, so the command never disables itself; the Add button is gated by
        /// IsAddButtonEnabled.
        /// </summary>
        bool CanAcceptAddAggregate()
        {
            return true;
        }

        /// <summary>
        /// Order matters: input is checked first, then any missing drives are covered by new
        /// shelves, and only then is the aggregate built, so the builder can find the added drives.
        /// </summary>
        void AcceptAddAggregate()
        {
            if (!ValidateInput())
                return;

            int numberOfDrivesNeedToAdd = GetNumberOfDrivesNeededToSatisfyAggrRequirement();

            if (numberOfDrivesNeedToAdd > 0)
            {
                ShowAddDriveConfirmDialog();

                if (AddDriveWithSuchShelfIfNeeded == null)
                    return;

                CreateRequiredDrives(numberOfDrivesNeedToAdd, AddDriveWithSuchShelfIfNeeded);
            }

            if (actionMode == ActionMode.Add)
            {
                AddNewAggregate();
            }
            else
            {
                UpdateAggregate();
            }
        }

        /// <summary>
        /// A name that another aggregate on this controller already uses, or a missing drive model,
        /// shows a message box and stops the accept.
        /// </summary>
        private bool ValidateInput()
        {
            if (CheckAggregateNameExist(this.AggregateName))
            {
                MessageBox.Show("The name you have entered for the aggregate already exists. Please choose a unique name for the aggregate. ", "Aggregate Name Already Exists");
                return false;
            }
            if (SelectedDrive == null)
            {
                MessageBox.Show("Please select disk model");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Aggregate is replaced before the event is raised, so handlers see the newly built
        /// aggregate.
        /// </summary>
        private void AddNewAggregate()
        {
            Aggregate = BuildAggregate();
            
            AddAggregateAccepted(this, EventArgs.Empty);

            Mediator.Instance.NotifyColleagues(ViewModelMessages.CloseActiveModalDialog, this);
        }

        /// <summary>
        /// A layout change deletes the old aggregate and builds a new one; otherwise only type,
        /// snap reserve and RAID type are updated in place.
        /// </summary>
        private void UpdateAggregate()
        {
            bool reassignDrivesNeeded = IsDriveReassignNeeded();
            if (reassignDrivesNeeded)
            {
                Aggregate.Delete();
                Aggregate = BuildAggregate();
            }
            else
            {
                Aggregate.AggrType = aggregateLimiter.SelectedAggregateType;
                Aggregate.SnapReserve = (decimal)SnapReservePercent / 100;
                Aggregate.RAIDType = aggregateLimiter.SelectedRaidType;
            }

            EditAggregateAccepted(this, EventArgs.Empty);

            Mediator.Instance.NotifyColleagues(ViewModelMessages.CloseActiveModalDialog, this);
        }

        /// <summary>
        /// The null check must come before First(). Drives.Count holds both plexes, which matches
        /// SelectedDriveCount because that doubles the limiter's per-plex count when mirrored.
        /// </summary>
        private bool IsDriveReassignNeeded()
        {
            if (Aggregate.Drives == null)
                return true;
            if (Aggregate.RaidSize != aggregateLimiter.SelectedRaidSize)
                return true;
            DriveSummary currentAggregateDrive = Aggregate.Drives.First().CapacitySummary;
            if (!currentAggregateDrive.Equals(this.selectedDrive))
                return true;
            if (Aggregate.Drives.Count != this.SelectedDriveCount)
                return true;
            return false;
        }

        /// <summary>
        /// string.Compare is case-sensitive here, so "Aggr1" and "aggr1" count as different. The
        /// aggregate being edited is excluded by Identifier so it does not clash with its own name.
        /// </summary>
        private bool CheckAggregateNameExist(string aggregateName)
        {
            if (this.controller.Aggregates.Where(a => string.Compare(a.Name, aggregateName) == 0 && a.Identifier != Aggregate.Identifier).FirstOrDefault() != null)
            {
                return true;
            }
            return false;
        }

        private bool allowUnbalanced;
        [AlsoNotifyForDerivedProperties("IsAddButtonEnabled")]
        public bool AllowUnbalanced
        {
            get { return allowUnbalanced; }
            set { allowUnbalanced = value; }
        }

        /// <summary>
        /// A whole number that the automatic mode uses to size the drive count.
        /// </summary>
        private int requestedAggregateSize;

        private bool syncMirrored;


        public ObservableCollection<DriveSummary> DiskModelSelections
        {
            get { return diskModelSelections; }
            private set { diskModelSelections = value; }
        }

        /// <summary>
        /// Takes the platform's size limit for the current aggregate type, truncated to an int.
        /// </summary>
        public int MaxAggrSize
        { 
            get 
            { 
                return Is32Bit ? (int)System.BoundPlatformIfKnown.MaxAggrSize32bit_TB : (int)System.BoundPlatformIfKnown.MaxAggrSize64bit_TB; 
            } 
        }


        private ICommand cancelAddAggregateCommand;

        public ICommand CancelAddAggregateCommand
        {
            get { return cancelAddAggregateCommand; }
            set { cancelAddAggregateCommand = value; }
        }

        private ComposableCommand maxSizeAggregate;
        public ComposableCommand MaxSizeAggregate
        {
            get { return maxSizeAggregate; }
            private set { maxSizeAggregate = value; }
        }

        public int MaximumAggregateDiskCount
        {
            get { return GetMaximumDrivesCountAvailable(); }
        }

        /// <summary>
        /// The limiter depends on the drive model, so a new one is built on every change. A null
        /// value falls back to the first listed model. Aggregate type and RAID type carry over, but
        /// RAID size takes the new limiter's default.
        /// </summary>
        public DriveSummary SelectedDrive
        {
            get
            {
                return selectedDrive;
            }
            set
            {
                if (value != null)
                {
                    selectedDrive = value;
                }
                else
                {
                    selectedDrive = DiskModelSelections.FirstOrDefault();
                }

                if (aggregateLimiter == null)
                {
                    AggregateLimiter = new AggregateLimitFinder(System.BoundPlatformIfKnown, selectedDrive);
                    this.SelectedDriveCount = GetMaximumDrivesCountAvailable();
                }
                else
                {
                    int savedSelectedDriveCount = aggregateLimiter.SelectedDriveCount;
                    AggregateLimiter = new AggregateLimitFinder(System.BoundPlatformIfKnown, selectedDrive)
                    {
                        SelectedAggregateType = this.aggregateLimiter.SelectedAggregateType,
                        SelectedRaidType = this.aggregateLimiter.SelectedRaidType
                    };
                    // Must run after the new limiter is assigned, since the maximum reads its
                    // largest possible count.
                    this.SelectedDriveCount = GetMaximumDrivesCountAvailable();
                    
                    // The previous count survives only when it is below the new maximum. Example:
                    // a saved 30 with a new maximum of 24 gives 24, and a saved 12 stays 12.
                    if (savedSelectedDriveCount < aggregateLimiter.SelectedDriveCount)
                    {
                        aggregateLimiter.SelectedDriveCount = savedSelectedDriveCount;
                    }

                }
                if (!isAutomaticalModel)
                {
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateSummary");
                    ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("RaidGroupSize");
                }
                else
                {
                    // In automatic mode the drive count follows the requested size for the new
                    // model.
                    SetDiskQuantityBasedOnRequestedSize();
                }
                

                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateSummary");
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("MaxDeficiencyCount");
                ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("MaximumAggregateDiskCount");
            }
        }

        /// <summary>
        /// Takes the smaller of the system's drives of this type and the limiter's largest count,
        /// doubled for mirroring. Example: 40 drives and a limiter largest of 28 gives 28, or 56
        /// when mirrored.
        /// </summary>
        private int GetMaximumDrivesCountAvailable()
        {
            var maxDrivesAvailable = System.GetMaxDriveCountByDriveType(SelectedDrive.DriveType);
            var maxOfDrivesAvailableAndGuideline = Math.Min(maxDrivesAvailable, aggregateLimiter.LargestPossibleDriveCount);

            if (!SyncMirrored) return maxOfDrivesAvailableAndGuideline;
            return maxOfDrivesAvailableAndGuideline * 2;
        }
    
        public int RequestedAggregateSize
        {
            get { return requestedAggregateSize; }
            // The value is stored even when no drive is selected; only the recount is skipped,
            // with a message.
            set
            {
                requestedAggregateSize = value;
                if (this.SelectedDrive != null)
                {
                    SetDiskQuantityBasedOnRequestedSize();
                }
                else
                {
                    MessageBox.Show("Please select Drive first", "Drive?");
                }
            }
        }

        /// <summary>
        /// Under mirroring the displayed count covers both plexes. The setter rounds an odd value
        /// up and halves it, so 13 becomes 14, which is stored as 7 per plex and reads back as 14.
        /// </summary>
        public int SelectedDriveCount
        {
            get
            {
                if (!syncMirrored)
                    return aggregateLimiter.SelectedDriveCount;
                return aggregateLimiter.SelectedDriveCount * 2;
            }
            set 
            {
                if (SyncMirrored)
                {
                    int selectDriveCount = value;
                    if (selectDriveCount % 2 > 0) selectDriveCount++;
                    this.aggregateLimiter.SelectedDriveCount = selectDriveCount/2;
                }
                else
                {
                    this.aggregateLimiter.SelectedDriveCount = value;
                }
            }
        }

        /// <summary>
        /// Sets the maximum drive count first, then derives the requested size from the resulting
        /// estimate. The field is written directly so the truncated size does not feed back into
        /// the drive count.
        /// </summary>
        public void MaxSizeAggregatePressed()
        {
            if (this.SelectedDrive == null)
            {
                MessageBox.Show("Please select Drive first");
                return;
            }
            this.SelectedDriveCount = GetMaximumDrivesCountAvailable();
            this.requestedAggregateSize = (int)(decimal)(WrappedDecimal)(TB)(TiB)AggregateSummary.AggregateSize;
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("RequestedAggregateSize");
            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("SelectedDriveCount");
        }

        /// <summary>
        /// Doubled under mirroring to match the displayed drive count.
        /// </summary>
        public int SmallestPossibleDriveCount
        {
            get
            {
                if (!syncMirrored)
                    return aggregateLimiter.SmallestPossibleDriveCount;
                else
                    return (aggregateLimiter.SmallestPossibleDriveCount * 2);
            }
        }

        /// <summary>
        /// The constructor sets it to empty, so ShowWarning can read its Length.
        /// </summary>
        string warning;

        public Visibility ShowWarning
        {
            get
            {
                if (Warning.Length > 0)
                {
                    return Visibility.Visible;
                }
                else
                    return Visibility.Hidden;
            }
        }

        /// <summary>
        /// Depends only on the name check in Error.
        /// </summary>
        public bool IsAddButtonEnabled
        {
            get
            {
                if (!string.IsNullOrEmpty(this.Error))
                {
                    return false;
                }
                else
                {
                    return true;
                }
            }
        }

        [AlsoNotifyForDerivedProperties("ShowWarning")]
        public string Warning
        {
            get { return warning; }
            set { warning = value; }
        }

        /// <summary>
        /// Disabled once the displayed count already equals the available maximum.
        /// </summary>
        public bool IsMaxSizeAggregateEnabled
        {
            get
            {
                if (this.SelectedDriveCount != GetMaximumDrivesCountAvailable())
                    return true;
                return false;
            }
        }

        /// <summary>
        /// The estimate uses the balanced effective RAID size, the displayed drive count and snap
        /// reserve as a proportion. Any exception in the calculation, or no drive selected, yields
        /// an all-zero summary.
        /// </summary>
        public AggregateDriveCountAndCapacitySummary AggregateSummary
        {
            get
            {
                if (SelectedDrive != null)
                {
                    try
                    {
                        return PerformsRAIDCalculations.GetAggregateCapacityEstimate(SelectedDrive,
                            aggregateLimiter.SelectedRaidType,
                            this.EffectiveRaidSize,
                            SelectedDriveCount,
                            (decimal)SnapReservePercent / 100,
                            SyncMirrored);
                    }
                    catch
                    {
                        // An estimate that throws gives the same all-zero summary as no drive.
                    }
                }
                return new AggregateDriveCountAndCapacitySummary()
                {
                    DriveCountSummary = new DriveCountSummary(0, 0),
                    AggregateSize = (GiB)0m,
                    SnapReserveSize = (GiB)0m
                };
            }
        }

        private int snapReserve;



        string raidSizeWarningMessage;

        public string RaidSizeWarningMessage
        {
            get { return raidSizeWarningMessage; }
            private set { raidSizeWarningMessage = value; }
        }


        /// <summary>
        /// Whole percent, from 0 to 100 in practice; the attribute re-raises AggregateSummary so
        /// the estimate refreshes.
        /// </summary>
        [AlsoNotifyForDerivedProperties("AggregateSummary")]
        public int SnapReservePercent
        {
            get { return snapReserve; }
            set { snapReserve = value; }
        }

        [AlsoNotifyForDerivedProperties("MaxAggrSize")]
        public bool Is32Bit
        {
            get
            {
                if (aggregateLimiter.SelectedAggregateType != AggregateType.B32)
                    return false;
                else
                    return true;
            }
            // Changing the type resets the drive count to the maximum the limiter now reports.
            set
            {
                aggregateLimiter.SelectedAggregateType = value ? AggregateType.B32 : AggregateType.B64;
                this.SelectedDriveCount = GetMaximumDrivesCountAvailable();
            }
        }

        /// <summary>
        /// Fixed in the constructor, from the aggregate in Update mode or the system in Add mode.
        /// </summary>
        public bool SyncMirrored
        {
            get { return syncMirrored; }
        }

        public Visibility IsSyncMirrorVisible
        {
            get
            {
                if (SyncMirrored)
                    return Visibility.Visible;
                return Visibility.Hidden;
            }
        }

        /// <summary>
        /// Hidden when the limiter's valid types for this platform and drive exclude 64-bit.
        /// </summary>
        public Visibility Is64BitVisible
        {
            get
            {
                if (!aggregateLimiter.ValidAggregateTypes.Contains(AggregateType.B64))
                    return Visibility.Hidden;
                return Visibility.Visible;
            }
        }

        private bool onlyAttachedDisks;
        /// <summary>
        /// The list depends only on AllDisks, so setting this flag rebuilds it from attached drives
        /// while AllDisks is false.
        /// </summary>
        public bool OnlyAttachedDisks
        {
            get { return onlyAttachedDisks; }
            set 
            { 
                onlyAttachedDisks = value;
                this.DiskModelSelections = GetAllDisks(this.AllDisks);
            }
        }

        private bool allDisks;
        public bool AllDisks
        {
            get { return allDisks; }
            set
            {
                allDisks = value;
                this.DiskModelSelections = GetAllDisks(this.AllDisks);
            }
        }

        /// <summary>
        /// When the flag is false it lists the distinct physical models of the system's drives, and
        /// when true the drives compatible with the platform. Equal capacity summaries are grouped,
        /// so two models with the same summary appear once, in first-seen order. Null AllDrives
        /// gives an empty list.
        /// </summary>
        private ObservableCollection<DriveSummary> GetAllDisks(bool isAllDisks)
        {
            ObservableCollection<DriveSummary> sizedDriveRows = new ObservableCollection<DriveSummary>();
            IEnumerable<DriveRow> driveList = null;
            if (!isAllDisks)
            {
                if(this.System.AllDrives != null)
                {
                    driveList = this.System.AllDrives.Select(dr => dr.PhysicalModelIfKnown).Distinct();
                }
            }
            else
            {
                driveList = BoundedShelfDriveForNewSystem.GetCompatibleDrives(this.System.BoundPlatformIfKnown);
            }
            

            if (driveList != null)
            {
                driveList.Select(d => d.GetCapacitySummary()).ToList().GroupBy(s => s)
                    .ToList().ForEach(g => sizedDriveRows.Add(g.Key));
            }            
            return sizedDriveRows;
        }


        /// <summary>
        /// Order matters: the disk list must exist before a model is selected, and mirroring and
        /// selection must be set before the limiter is built, since its maximum reads both.
        /// </summary>
        public AddAggregateViewModel(StorageViewModel storageViewModel, Controller controller, Aggregate aggregate)
        {
            AcceptAddAggregateCommand = new AcceptAddAggregateInternalCommand(this);

            this.myStorageViewModel = storageViewModel;
            this.System = storageViewModel.SelectedSystem;
            this.aggregateBuilder = new AggregateBuilder(this.System);
            this.controller = controller;

            if (this.System.AllDrives.Count() > 0)
            {
                this.OnlyAttachedDisks = true;
                isDisksAttached = Visibility.Visible;
            }
            else
            {
                isDisksAttached = Visibility.Hidden;
                this.AllDisks = true;
            }

            //When aggregate is true, this window opens in edit mode
            if (aggregate != null)
            {
                actionMode = ActionMode.Update;
                Aggregate = aggregate;
                // The stored proportion becomes a whole percent, so 0.05 becomes 5 and any
                // fraction is truncated.
                this.SnapReservePercent = (int)(this.Aggregate.SnapReserve * 100);
                syncMirrored = this.Aggregate.IsSyncMirrored;
                Header = "Editing Aggregate: " + aggregate.Name;
                Aggregate = aggregate;
                // GetAllDisks groups equal summaries, so at most one entry matches, as
                // SingleOrDefault requires; when no entry matches the field stays null.
                selectedDrive = DiskModelSelections.Where(s => s.Equals(aggregate.Drives.ElementAt(0).PhysicalModelIfKnown.GetCapacitySummary())).SingleOrDefault();
                this.AggregateName = aggregate.Name;

            }
            else
            {
                Aggregate = new Aggregate();
                Aggregate.SnapReserve = 0.00M;
                selectedDrive = DiskModelSelections.FirstOrDefault();
                actionMode = ActionMode.Add;
                syncMirrored = this.System.IsMirrored();

                /*
                  Snap reserve may be 0% if HA mirroring is turned off and must be at least 5% if HA mirroring is turned on.  
                */
                if (syncMirrored)
                {
                    // The field starts at 0, so a mirrored system gets 5 and an unmirrored one
                    // stays at 0.
                    if (SnapReservePercent < 5) SnapReservePercent = 5;
                }
                else
                {
                    if (SnapReservePercent < 5) SnapReservePercent = 0;
                }

                Header = "Adding Aggregate to: " + this.ControllerName;
            }
            InitializeAggregateLimiter(aggregate, SelectedDrive);
            Warning = string.Empty;
            AttachCommands();
            AllowUnbalanced = false;
            isDriveCountValid = true;
            DriveCountStrColor = "black";

            // Computed here because the edit-mode limiter was configured before the handler was
            // subscribed.
            effectiveRaidSize = DetermineEffectiveRaidSize();

            ((IHaveOnPropertyChangedMethod)this).OnPropertyChanged("AggregateSummary");
        }

        private void AttachCommands()
        {
            this.MaxSizeAggregate = new ComposableCommand(MaxSizeAggregatePressed);
        }

        /// <summary>
        /// Shrinks the RAID size until the drives split into nearly even groups. Each decrement
        /// frees one slot per group, so it removes the group count from the shortfall. Example: 20
        /// drives with size 16 gives a shortfall of 12 over 2 groups; 6 decrements leave 0,
        /// returning 10.
        /// </summary>
        private int DetermineEffectiveRaidSize()
        {
            int maxSize = Math.Min(aggregateLimiter.SelectedDriveCount, aggregateLimiter.SelectedRaidSize);
            int remainder = aggregateLimiter.SelectedDriveCount % maxSize;
            int raidParitionDeficit = remainder == 0 ? 0 : maxSize - (aggregateLimiter.SelectedDriveCount % maxSize);

            int maxRaidPartitionDeficit = (int)Math.Ceiling((decimal)aggregateLimiter.SelectedDriveCount / (decimal)maxSize);

            while (raidParitionDeficit >= maxRaidPartitionDeficit)
            {
                raidParitionDeficit -= maxRaidPartitionDeficit;
                maxSize--;
            }

            return maxSize;
        }


        /// <summary>
        /// Rounds the drive shortfall up to whole shelves and keeps an even shelf count when
        /// mirrored. Example: 50 drives with 24 slots gives 3 shelves, which becomes 4 under
        /// mirroring; 30 drives needs 2.
        /// </summary>
        private void CreateRequiredDrives(int numberOfDrivesNeedToAdd, ShelfRow shelfRow)
        {
            int shelfCountRequired = numberOfDrivesNeedToAdd / shelfRow.DriveSlotCount;
            if (numberOfDrivesNeedToAdd % shelfRow.DriveSlotCount > 0)
                shelfCountRequired++;
            if (this.syncMirrored && shelfCountRequired % 2 != 0)
            {
                shelfCountRequired++;
            }
            BoundedShelfDrive boundedShelfDrive = DetermineCapatibleBoundedShelfDrive(shelfRow, selectedDrive);
            myStorageViewModel.SelectedShelfGroups.CreateNewOrUpdateShelfGroup(boundedShelfDrive, shelfCountRequired);
        }

        /// <summary>
        /// Starts from the displayed count, subtracts the aggregate's existing drives when it is
        /// edited with the same model, then subtracts the matching pool, never going below 0.
        /// Example: wanting 24 with 16 existing and 4 in the pool leaves 4 to add.
        /// </summary>
        private int GetNumberOfDrivesNeededToSatisfyAggrRequirement()
        {
            int resultNumber = this.SelectedDriveCount;
            if (this.Aggregate.Controller != null && this.Aggregate.Drives != null && this.Aggregate.Drives.First().PhysicalModelIfKnown.GetCapacitySummary().Equals(this.SelectedDrive))
            {
                resultNumber = this.SelectedDriveCount - this.Aggregate.Drives.Count;
            }
            var poolDrivesCount = GetPoolsForMatchedDriveSize();
            resultNumber = resultNumber - (poolDrivesCount == null ? 0 : poolDrivesCount.Count);
            return resultNumber > 0 ? resultNumber : 0;
        }

        private BoundedShelfDrive DetermineCapatibleBoundedShelfDrive(ShelfRow shelfRow, DriveSummary driveSummary)
        {
            // SKU is taken into consideration when using this logic - required for the add Shelf Efficency.

            var dict = BoundedShelfDriveForNewSystem.GetCompatibleDrivesSupportedByShelf(this.System.BoundPlatformIfKnown);
            if (dict != null)
            {
                // Picks the first drive offered for this shelf whose capacity summary equals the
                // selected model; returns null when none matches or no table exists.
                var boundedShelfDriveList = dict[shelfRow];
                return boundedShelfDriveList.Where(sd => sd.GetDriveCapacitySummary().Equals(driveSummary)).FirstOrDefault();
            }
            return null;
        }

        /// <summary>
        /// The Description text matches each member name, which Mode returns through Enum.GetName.
        /// </summary>
        private enum ActionMode
        {
            [Description("Add")]
            Add,
            
            [Description("Update")]
            Update
        }

        /// <summary>
        /// Wires the accept button to AcceptAddAggregate. CanExecuteChanged is routed to
        /// CommandManager.RequerySuggested, so WPF re-queries CanExecute on its own triggers.
        /// </summary>
        private class AcceptAddAggregateInternalCommand : ICommand
        {

            public AcceptAddAggregateInternalCommand(AddAggregateViewModel viewModel)
            {
                this.viewModel = viewModel;
            }

            private AddAggregateViewModel viewModel;

            #region ICommand Members

            public bool CanExecute(object parameter)
            {
                return viewModel.CanAcceptAddAggregate();
            }

            public event EventHandler CanExecuteChanged
            {
                add { CommandManager.RequerySuggested += value; }
                remove { CommandManager.RequerySuggested -= value; }
            }

            public void Execute(object parameter)
            {
                viewModel.AcceptAddAggregate();
            }

            #endregion
        }

    }
}
