/*
 * Models one aggregate whose RAID type and RAID size are kept as strings in the Options
 * dictionary, while its drive, RAID group and volume lists come from indexes supplied by a
 * registry. ExpandByOneDataDisk asks the Controller for drives that pass this object's own filter.
 * It then attaches them either to a fresh RAID group (three drives) or to the highest-numbered
 * group (one drive). Afterwards it records the last drive's right-sized capacity and speed, so
 * later expansions only accept matching drives.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.RAID;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    /// <summary>
    /// Property-change events are raised automatically for every property except those listed, so
    /// Options changes reach listeners only through Options_CollectionChanged.
    /// </summary>
    [Serializable, AutoNotifyPropertyChanged(AttributeExclusions = new[] { "Status", "IsNotifying", "IsMonitoringNotification", "Options", "LastEditTime" })]
    public class Aggregate : BelongsToScenario, IWantToRegisterIndexes, IFilterDrives
    {
        // Zero means no speed constraint; it is set after the first successful expansion and then
        // narrows HasMatchingSpeed.
        decimal requiredDriveSpeed;

        #region Notifiable collections

        // These lazies are not serialized and are only assigned in DeclareIndexes, so Drives,
        // Volumes and RaidGroups must not be read before that call.
        [NonSerialized]
        Lazy<INotifiableCollection<Drive>> drives;

        [NonSerialized]
        Lazy<INotifiableCollection<Volume>> volumes;

        [NonSerialized]
        Lazy<INotifiableCollection<RaidGroup>> raidGroups;

        #endregion
        public Aggregate()
        {
            Options = new OptionDictionary();
            // The handler is attached before RAIDType is set below, so that first write to Options
            // already raises a RaidSize notification.
            Options.CollectionChanged += Options_CollectionChanged;
            Status = new OptionDictionary();
            IsDedicatedRoot = false;
            RAIDType = RaidType.RaidDP;
            SnapReserve = (Proportion)0m;
            IsSyncMirrored = false;
        }

        #region Serialization

        // Options or Status may be absent after deserialization; a newly created Options
        // dictionary gets the same RaidSize notification hook as in the constructor.
        [OnDeserialized()]
        internal void OnDeserialized(System.Runtime.Serialization.StreamingContext context)
        {
            if (Options == null)
            {
                Options = new OptionDictionary();
                Options.CollectionChanged += Options_CollectionChanged;
            }
            if (Status == null)
            {
                Status = new OptionDictionary();
            }
        }

        // RaidSize has no backing field and is read from Options, so any change to the dictionary
        // is reported as a RaidSize change.
        void Options_CollectionChanged(object sender, System.Collections.Specialized.NotifyCollectionChangedEventArgs args)
        {
            OnPropertyChanged("RaidSize");
        }

        #endregion

        #region Store in options

        public String Name
        {
            get; set;
        }

        public RaidType RAIDType
        {
            get
            {
                // The setter stores the enum name, e.g. Raid4 becomes "Raid4", which the parser
                // below maps back; a missing key yields RaidDP.
                return Options.ContainsKey("raidtype") ? GetRaidTypeFromString(Options["raidtype"].ToString()) : RaidType.RaidDP;
            }

            set
            {
                Options["raidtype"] = value.ToString();
            }
        }

        RaidType GetRaidTypeFromString(string raidType)
        {
            // Matching is case-insensitive, so "raid4", "Raid4" and "RAID_4" all give Raid4, and
            // any unrecognised text, including "RaidDP", falls through to RaidDP.
            switch (raidType.ToUpper())
            {
                case "RAID_4":
                case "RAID4":
                    return RaidType.Raid4;

                case "RAID_0":
                case "RAID0":
                    return RaidType.Raid0;

                default:
                    return RaidType.RaidDP;
            }
        }

        public Controller Controller
        {
            get;
            set;
        }

        public AggregateType AggrType
        {
            get;
            set;
        }

        public int RaidSize
        {
            get
            {
                // A missing key means unset and reads as -1; a stored value that does not parse as
                // an integer throws rather than guessing.
                if (Options.ContainsKey("raidsize"))
                {
                    int value = 0;
                    string stringValue = Options["raidsize"];
                    if (int.TryParse(stringValue, out value))
                    {
                        return value;
                    }

                    string message = string.Format(
                        "raid size cannot be determined from value \"{0}\"",
                        stringValue);
                    throw new InvalidOperationException(message);
                }

                return -1;
            }

            set
            {
                // Minus one is the unset marker and removes the key, so the getter returns -1
                // again; zero and other negatives are rejected.
                if (value == -1)
                {
                    Options.Remove("raidsize");
                }
                else
                {
                    if (value <= 0)
                    {
                        throw new ArgumentOutOfRangeException("value", "must be -1 or >0");
                    }

                    Options["raidsize"] = value.ToString();
                }
            }
        }

        public Boolean IsDedicatedRoot
        {
            get; set;
        }

        public Boolean IsSyncMirrored
        {
            get; set;
        }

        public Proportion SnapReserve
        {
            get; set;
        }

        public OptionDictionary Options
        {
            get; private set;
        }

        public OptionDictionary Status
        {
            get; private set;
        }

        public string SnapSched
        {
            get; set;
        }

        public bool IsImported
        {
            get; set;
        }

        #endregion

        #region Capacity growth library

        /// <summary>
        /// Return the drives that fit our current criteria in order of preference
        /// </summary>
        IEnumerable<Drive> IFilterDrives.FilterAndOrderByPreference(IEnumerable<Drive> drives)
        {
            return
                drives
                .Where(HasMatchingPool)
                .Where(HasMatchingSpeed)
                .OrderByDescending(HasMatchingSize);
        }

        bool HasMatchingPool(Drive drive)
        {
            // With no drives yet, every pool is accepted; otherwise a candidate must share the
            // pool of the last drive in Drives.
            return Drives.Count != 0 ? Drives.Last().Pool.Equals(drive.Pool) : true;
        }

        bool HasMatchingSpeed(Drive drive)
        {
            return requiredDriveSpeed != 0 ? drive.ImportedDriveSpeed.Equals(requiredDriveSpeed) : true;
        }

        bool HasMatchingSize(Drive drive)
        {
            // A zero recorded capacity means no size preference yet, so every drive counts as a
            // match.
            return (decimal)(WrappedDecimal)requiredDriveRightSizedCapacity != 0m
                       ? drive.CapacitySummary.RightSizedCapacity.Equals(requiredDriveRightSizedCapacity)
                       : true;
        }

        public void ExpandByOneDataDisk()
        {
            IFilterDrives driveFilter = this;
            // At a boundary the drives needed are two parity disks plus the one data disk; Zip
            // pairs the three returned drives with the roles in order, so the first becomes
            // parity.
            if (IsAtRaidGroupBoundary)
            {
                if (Controller.MoreDrivesAreAvailable(driveFilter, 3))
                {
                    var drives = Controller.GetMoreDrives(driveFilter, 3);
                    var pairs = drives.Zip(new[] { "parity", "dparity", "data" }, (drive, role) => new { Drive = drive, Role = role });
                    // With no RAID groups the number is 0; otherwise the number after the highest
                    // existing number is used.
                    int previousRaidGroupNumber = RaidGroups.Count == 0 ? 0 : RaidGroups.Max(a => a.RaidGroupNumber) + 1;
                    var raidGroup = new RaidGroup()
                    {
                        Aggregate = this,
                        RaidGroupNumber = previousRaidGroupNumber,
                        PlexNumber = 0
                    };

                    foreach (var pair in pairs)
                    {
                        pair.Drive.AssignToRaidGroup(raidGroup, pair.Role);
                    }
                }
                else
                {
                    throw new CannotExpandException("could not get another three disks");
                }
            }
            else
            {
                // look for more drives
                if (Controller.MoreDrivesAreAvailable(driveFilter, 1))
                {
                    var drive = Controller.GetMoreDrives(driveFilter, 1).Single();
                    // A single data disk goes into the group with the highest RaidGroupNumber, the
                    // same group IsAtRaidGroupBoundary just checked.
                    var lastRaidGroup = RaidGroups.OrderBy(rg => rg.RaidGroupNumber).Last();
                    drive.AssignToRaidGroup(lastRaidGroup, "data");
                }
                else
                {
                    throw new CannotExpandException("could not get another data disk");
                }
            }

            // remember for next time
            var drv = Drives.Last();
            requiredDriveRightSizedCapacity = drv.CapacitySummary.RightSizedCapacity;
            requiredDriveSpeed = drv.ImportedDriveSpeed;
        }

        public bool IsAtRaidGroupBoundary
        {
            // For example, with RaidSize 16 and 16 drives in the highest-numbered group this is
            // true. With RaidSize unset (-1) the counts never match, so only an aggregate with no
            // drives is at a boundary.
            get { return Drives.Count == 0 ? true : (RaidGroups.OrderBy(rg => rg.RaidGroupNumber).Last().Drives.Count == RaidSize); }
        }

        // Zero means no size constraint; it is compared through WrappedDecimal in HasMatchingSize.
        GiB requiredDriveRightSizedCapacity = (GiB)0m;

        #endregion

        #region Self-maintaining indexes

        public INotifiableCollection<Drive> Drives
        {
            get { return this.drives.Value; }
        }

        public INotifiableCollection<Volume> Volumes
        {
            get { return this.volumes.Value; }
        }

        public INotifiableCollection<RaidGroup> RaidGroups
        {
            get { return this.raidGroups.Value; }
        }

        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            // Each index is defined by a predicate, so membership follows the items' own
            // references: a drive belongs here through its RAID group, and groups and volumes
            // through their Aggregate property.
            this.drives = registry.DeclareIndex<Drive>(this, DriveBelongsToThisAggregate);
            this.raidGroups = registry.DeclareIndex<RaidGroup>(this, r => r.Aggregate == this);
            this.volumes = registry.DeclareIndex<Volume>(this, volume => volume.Aggregate == this);
        }

        bool DriveBelongsToThisAggregate(Drive drive)
        {
            return drive.RaidGroup != null && drive.RaidGroup.Aggregate == this;
        }

        #endregion

        public void Clear()
        {
            // The list is copied first because unassigning a drive can change the Drives index
            // while it is being walked.
            Drives.ToList().ForEach(drive => drive.UnAssign());
            RaidGroups.DeleteAll();
            Volumes.DeleteAll();
        }

        public override void Delete()
        {
            // Drives, groups and volumes are released before the controller link is dropped and
            // the base deletion runs.
            this.Clear();
            this.Controller = null;
            base.Delete();
        }
    }
}
