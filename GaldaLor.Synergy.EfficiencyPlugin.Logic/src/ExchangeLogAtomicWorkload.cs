/*
 * Sizes the log portion of a mail use case from a fixed per-thousand-users formula that depends
 * only on the mail quota and the daily snapshot retention count. DataSize_GiB multiplies that
 * figure by 1024 and then applies annual growth. The per-site requirement uses that DataSize_GiB
 * with no savings, snapshot or free-space parts, on SATA drives with RAID-DP.
 */
using System;

using GaldaLor.Synergy.CommonMath;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    [Serializable]
    public class ExchangeLogAtomicWorkload : AbstractAtomicWorkload, ICustomAtomicWorkload {
        internal ExchangeLogAtomicWorkload( IUseCase useCase, int yearsSincePurchase ) : base( useCase, yearsSincePurchase ) {
        }
        public override decimal DataSize_GiB {
            get {
                var size = CalculateBasicSize_GiB() * 1024;

                size = Util.ApplyAnnualGrowth( size, MyUseCase.CrudeGrowthPerYear_Percent, this.YearsSincePurchase );

                return size;
            }
        }
        public override string DefaultName { get { return this.UseCase.Name + " logs"; } }
        /// <summary>
        /// Null when the use case is not an ExchangeUseCase, so every member that reads it then
        /// throws NullReferenceException.
        /// </summary>
        ExchangeUseCase MyUseCase { get { return this.UseCase as ExchangeUseCase; } }
        /// <summary>
        /// Only quotas of 256 and 1024 are accepted, and any other throws ArgumentException.
        /// Example: 2000 users, quota 256 and 7 daily snapshots give 2 × (0.125 + 0.0764 × 7) =
        /// 1.3196.
        /// </summary>
        decimal CalculateBasicSize_GiB() {
            var snapshotCount = MyUseCase.WorkloadProvisioningOptions.GaldaLor_SnapshotRetentionCountForDailySnapshots;
            var numberOfUsersInThousands = ((decimal)MyUseCase.UserCount) / 1000;

            switch ( MyUseCase.MailQuota_MiB ) {
                case 256:
                    return numberOfUsersInThousands * (.125M + .0764M * snapshotCount);
                case 1024:
                return numberOfUsersInThousands * (.17M + .1207M * snapshotCount);
                default:
                    throw new ArgumentException();
            }
        }
        public DerivedMediaRequirement DeriveMediaRequirementForVendorForSite( IVendor vendor, SiteBasis site ) {
            // Only the two listed vendor types are handled; any other throws
            // NotImplementedException.
            if( false == vendor is GaldaLorVendor && false == vendor is UnOptimizedGaldaLorVendor ) {
                throw new NotImplementedException();
            }

            var size = new MediaRequirementSize_GiB {
                DataSize_GiB = this.DataSize_GiB,
                BenefitFromDeDup_GiB = 0, CloneCost_GiB = 0, FreeSpace_GiB = 0, SnapshotCost_GiB = 0
            };

            var derived = new DerivedMediaRequirement( this, size );
            derived.ExpectedDriveType = DriveType.SATA;
            derived.ExpectedRaidType = Synergy.CommonMath.RAID.RaidType.RAID_DP;
            derived.SiteBasis = site;

            return derived;
        }
    }
}
