/*
 * The build options of one storage system in the workbench. Automatic aggregate building, and
 * whether it makes a dedicated root aggregate, are kept per system in the workbench settings (the
 * plug-in saves them with the scenario). RAID group size, spares and snapshot reserve are the
 * system's own policies: an option follows best practice until it is changed, and a change binds a
 * policy of its own to the system. Sync mirroring is the local_syncmirror licence on every
 * controller, open to systems of two controllers that are not embedded. Each change is announced
 * under the property's name; the storage view model then recomputes the summaries, and the
 * aggregate updater rebuilds the automatic aggregates.
 */
using System.Linq;
using GaldaLor.Synergy.CommonMath.Spares;
using GaldaLor.Synergy.CommonMath.Units;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.StorageWorkBench.Model;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class SelectOptionsViewModel
    {
        private const string SyncMirrorLicense = "local_syncmirror";

        private StorageViewModel myStorageViewModel;
        private StorageSystem system;

        public SelectOptionsViewModel(StorageViewModel storageViewModel)
        {
            myStorageViewModel = storageViewModel;
            system = storageViewModel.SelectedSystem;
            SetSyncmirrorOptionStatus();
        }

        private StorageWorkbenchSettings Settings
        {
            get { return myStorageViewModel.WorkSpaceViewMode.MySWBSetting; }
        }

        public bool AutoAggr
        {
            get { return Settings.GetSystemAutoAggrBuildSetting(system).AutoAggregateBuild; }
            set
            {
                var setting = Settings.GetSystemAutoAggrBuildSetting(system);
                setting.AutoAggregateBuild = value;
                Settings.SetAutoAggrBuild(system, setting);
                myStorageViewModel.SelectedAggregates.ResetCanAddAggregate();
            }
        }

        public bool RootAggr
        {
            get { return Settings.GetSystemAutoAggrBuildSetting(system).RootAggregate; }
            set
            {
                var setting = Settings.GetSystemAutoAggrBuildSetting(system);
                setting.RootAggregate = value;
                Settings.SetAutoAggrBuild(system, setting);
            }
        }

        /// <summary>
        /// A RAID policy of the system's own means the user's RAID group sizes apply; without one
        /// the best practice does.
        /// </summary>
        public bool UseRaidSizeBestPractice
        {
            get { return system.GetEffectivePolicy<RaidPolicy>().StorageSystem == null; }
            set
            {
                var raidPolicy = system.GetEffectivePolicy<RaidPolicy>();
                if (value && raidPolicy.StorageSystem != null)
                {
                    raidPolicy.Delete();
                }
                else if (!value)
                {
                    system.GetSystemSpecificPolicy<RaidPolicy>();
                }
            }
        }

        [AlsoNotifyForDerivedProperties("IsHotSpareSliderEnabled")]
        public bool UseSpareBestPractice
        {
            get { return system.GetEffectivePolicy<SpareDrivePolicy>().IsFollowBestPractice; }
            set { system.GetSystemSpecificPolicy<SpareDrivePolicy>().IsFollowBestPractice = value; }
        }

        /// <summary>
        /// The spare counts are set by hand only while best practice is not followed.
        /// </summary>
        public bool IsHotSpareSliderEnabled
        {
            get { return !UseSpareBestPractice; }
        }

        public SparesLevel BestPracticeSpareLevel
        {
            get { return system.GetEffectivePolicy<SpareDrivePolicy>().SparesLevel; }
            set { system.GetSystemSpecificPolicy<SpareDrivePolicy>().SparesLevel = value; }
        }

        public int MinumumSpares
        {
            get { return system.GetEffectivePolicy<SpareDrivePolicy>().CustomMinimumSparesPerDriveTypePerController; }
            set { system.GetSystemSpecificPolicy<SpareDrivePolicy>().CustomMinimumSparesPerDriveTypePerController = value; }
        }

        public int DriveLimitPerSpare
        {
            get { return system.GetEffectivePolicy<SpareDrivePolicy>().CustomLimitOnDrivesPerSpare; }
            set { system.GetSystemSpecificPolicy<SpareDrivePolicy>().CustomLimitOnDrivesPerSpare = value; }
        }

        /// <summary>
        /// Whole percent of the system's default snapshot reserve: 2 for the policy's 0.02.
        /// </summary>
        public int SnapReservedPercent
        {
            get { return (int)((decimal)system.GetEffectivePolicy<SnapShotPolicy>().DefaultSnapReserve * 100); }
            set { system.GetSystemSpecificPolicy<SnapShotPolicy>().DefaultSnapReserve = (Proportion)(value / 100m); }
        }

        public bool IsSyncMirror
        {
            get { return system.Controllers.Any(c => c.Licenses.ContainsKey(SyncMirrorLicense)); }
            set
            {
                system.Controllers.ToList().ForEach(c =>
                {
                    if (!value)
                        c.Licenses.Remove(SyncMirrorLicense);
                    else if (!c.Licenses.ContainsKey(SyncMirrorLicense))
                        c.Licenses.Add(SyncMirrorLicense, "XXXXXXX");
                });
            }
        }

        public bool IsSyncMirrorOptionEnabled { get; private set; }

        public void SetSyncmirrorOptionStatus()
        {
            IsSyncMirrorOptionEnabled = system.HasTwoControllers && !system.IsEmbedded();
        }
    }
}
