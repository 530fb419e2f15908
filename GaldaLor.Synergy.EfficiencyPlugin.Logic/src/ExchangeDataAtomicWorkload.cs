/*
 * Sizes the mailbox data portion of a mail use case with the same structure as the log workload
 * but with its own coefficients per quota. The growth-adjusted DataSize_GiB feeds generic
 * reporting. DeriveMediaRequirementForVendorForSite bypasses the generic deriver and returns that
 * DataSize_GiB as the whole requirement, on SATA with RAID-DP, for whichever site is passed.
 */
using System;

using GaldaLor.Synergy.CommonMath;


namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    [Serializable]
    public class ExchangeDataAtomicWorkload : AbstractAtomicWorkload, ICustomAtomicWorkload {
        internal ExchangeDataAtomicWorkload( IUseCase useCase, int yearsSincePurchase ) : base( useCase, yearsSincePurchase ) {
        }
        public override decimal DataSize_GiB {
            get {
                var size = CalculateBasicSize_GiB() * 1024;

                size = Util.ApplyAnnualGrowth( size, MyUseCase.CrudeGrowthPerYear_Percent, this.YearsSincePurchase );

                return size;
            }
        }
        public override string DefaultName { get { return this.UseCase.Name + " data"; } }
        ExchangeUseCase MyUseCase { get { return this.UseCase as ExchangeUseCase; } }
        /// <summary>
        /// Public, unlike the log version. Example: 5000 users, quota 1024 and 14 daily snapshots
        /// give 5 × (1.825 + 0.0895 × 14) = 15.39; quotas other than 256 or 1024 throw
        /// ArgumentException.
        /// </summary>
        public decimal CalculateBasicSize_GiB() {
            var snapshotCount = MyUseCase.WorkloadProvisioningOptions.GaldaLor_SnapshotRetentionCountForDailySnapshots;
            var numberOfUsersInThousands = ((decimal)MyUseCase.UserCount) / 1000;

            switch( MyUseCase.MailQuota_MiB ) {
                case 256:
                    return numberOfUsersInThousands * (.6413M + .074M * snapshotCount);
                case 1024:
                    return numberOfUsersInThousands * (1.825M + .0895M * snapshotCount);
                default:
                    throw new ArgumentException();
            }
        }
        public DerivedMediaRequirement DeriveMediaRequirementForVendorForSite( IVendor vendor, SiteBasis site ) {
            if( false == (vendor is GaldaLorVendor) && false == vendor is UnOptimizedGaldaLorVendor ) {
                throw new NotImplementedException();
            }

            // All non-data parts are zero, so the requirement's total equals the grown data size.
            var size = new MediaRequirementSize_GiB {
                DataSize_GiB = this.DataSize_GiB, BenefitFromDeDup_GiB = 0,
                BenefitFromCompression_GiB = 0, BenefitFromDedupAndCompression_GiB = 0, CloneCost_GiB = 0, FreeSpace_GiB = 0, SnapshotCost_GiB = 0
            };

            var derived = new DerivedMediaRequirement( this, size );
            derived.ExpectedDriveType = DriveType.SATA;
            derived.ExpectedRaidType = Synergy.CommonMath.RAID.RaidType.RAID_DP;
            derived.SiteBasis = site;

            return derived;
        }
    }
}
