/*
 * Builds per-site disk requirements for a generic workload: production, backup and a mirror of
 * each. YieldMediaRequirements calls one method per site and drops any site that returns null
 * because its feature is off. Each Determine method first stores that site's SavingRulesForSite in
 * a shared field, and the benefit calculators read that field. The sizes are assembled as
 * MediaRequirementSize_GiB with free space computed last from the running total, and RAID-DP is
 * used throughout.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using CM=GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
	[Serializable]
	public class GaldaLorMediaDeriver : IVendorSpecificMediaDeriver {
		/// <summary>
		/// Overwritten by each Determine method and null until the first one runs; calling a
		/// benefit method before then throws NullReferenceException.
		/// </summary>
		SavingRulesForSite savingRulesForUseCase;

        /// <summary>
        /// Built afresh on each read; each entry maps a site to the method that sizes it.
        /// </summary>
        public Dictionary<SiteBasis, SiteMediaRequirementCalculatorForGenericWorkloads> SiteMediaRequirementCalculators {
			get {
				return new Dictionary<SiteBasis, SiteMediaRequirementCalculatorForGenericWorkloads>() {
					{ SiteBasis.Production, DeterminePrimaryMediaRequirement },
					{ SiteBasis.Backup, DetermineSnapVaultMediaRequirement },
					{ SiteBasis.ProductionRecovery, DeterminePrimaryMirrorMediaRequirement },
					{ SiteBasis.BackupRecovery, DetermineSnapVaultMirrorMediaRequirement }
				};
			}
		}
		/// <summary>
		/// Returns the extra space that makes free space the given percent of size plus overhead.
		/// Size 900 at 10% gives 1/0.9 - 1 ≈ 0.1111, so 100 GiB, and 100 of 1000 is 10%. A value of
		/// 100% makes the divisor zero, and decimal division throws.
		/// </summary>
		public static decimal CalculateOverheadGivenSizeAndExpectedOverheadProportion_Pct( decimal size, decimal freeProportion_Pct ) {
			var overheadFactorSpecifiedByUser = freeProportion_Pct / 100M;

			var overheadFactorBasedOnSpecification = 1 - overheadFactorSpecifiedByUser;
			var neededOverheadFactorWithoutAdjustment = (1M / overheadFactorBasedOnSpecification) - 1M;

			var atomicOverheadSizeInGiB = size * neededOverheadFactorWithoutAdjustment;

			return atomicOverheadSizeInGiB;
		}
		/// <summary>
		/// Deferred query: the site methods run only when the result is enumerated, and run again
		/// on each enumeration.
		/// </summary>
		public IEnumerable<DerivedMediaRequirement> YieldMediaRequirements( IGenericAtomicWorkload workload ) {
			return
				from item in SiteMediaRequirementCalculators
				let getMediaRequirementForThisSite = item.Value
				let requirement = getMediaRequirementForThisSite( workload )
				where requirement != null
				select requirement;
		}
		public DerivedMediaRequirement DeterminePrimaryMediaRequirement( IGenericAtomicWorkload atomicWorkload ) {
			savingRulesForUseCase = new SavingRulesForSite(atomicWorkload.UseCase, SiteBasis.Production).Apply();

			var derived = new DerivedMediaRequirement( atomicWorkload, CalculatePrimaryMediaRequirementSize_GiB( atomicWorkload ) ) {
				SiteBasis = SiteBasis.Production,
				ExpectedDriveType = this.DetermineRoughDriveTypeBySiteBasisFromOurUseCaseDiskChoice(atomicWorkload.UseCase, SiteBasis.Production),
				ExpectedRaidType = CM.RAID.RaidType.RAID_DP
			};

			return derived;
		}
		public DerivedMediaRequirement DetermineSnapVaultMirrorMediaRequirement( IGenericAtomicWorkload atomicWorkload ) {
			savingRulesForUseCase = new SavingRulesForSite(atomicWorkload.UseCase, SiteBasis.BackupRecovery).Apply();

			var useCaseOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;

			if( !useCaseOptions.GaldaLor_SnapVaultEnabled || !useCaseOptions.GaldaLor_SnapVaultMirrored ) {
				return null;
			}

			// SnapVault is known to be enabled here, so this call never returns null. It replaces
			// the rules with the Backup-site rules, so the mirror is sized with backup savings.
			return DetermineSnapVaultMediaRequirement( atomicWorkload ).CloneForMirror( useCaseOptions.OffsiteMirrorHasMatchingPerformance );
		}
		public DerivedMediaRequirement DeterminePrimaryMirrorMediaRequirement( IGenericAtomicWorkload atomicWorkload ) {
			savingRulesForUseCase = new SavingRulesForSite(atomicWorkload.UseCase, SiteBasis.ProductionRecovery).Apply();

			var useCaseOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;

			if( !useCaseOptions.OffsiteMirrorKept ) {
				return null;
			}

			// The Production rules set inside this call replace the ProductionRecovery rules set
			// above.
			return DeterminePrimaryMediaRequirement( atomicWorkload ).CloneForMirror( useCaseOptions.OffsiteMirrorHasMatchingPerformance );
		}
		public MediaRequirementSize_GiB CalculatePrimaryMediaRequirementSize_GiB( IGenericAtomicWorkload atomicWorkload ) {
			var size = new MediaRequirementSize_GiB {
				DataSize_GiB = atomicWorkload.DataSize_GiB,
				BenefitFromDeDup_GiB = CalculateBenefitFromDeDup_GiB( atomicWorkload ),
				SnapshotCost_GiB = CalculateSnapshotOverhead_GiB( atomicWorkload ),
				CloneCost_GiB = CalculateCloneOverhead_GiB( atomicWorkload ),
				BenefitFromCompression_GiB = CalculateBenefitFromCompression_GiB(atomicWorkload),
				BenefitFromDedupAndCompression_GiB = CalculateBenefitFromDedupeAndCompression_GiB(atomicWorkload)
			};

			// Free space must come last because it is a percentage of the other parts;
			// FreeSpace_GiB is still zero when Total_GiB is read here.
			size.FreeSpace_GiB = CalculateFreeSpace_GiB( atomicWorkload, size.Total_GiB );

			return size;
		}
		/// <summary>
		/// Savings are returned negated to satisfy the setter: 1000 GiB with 20% duplication gives
		/// -200. A negative percentage would yield a positive value, and the setter would throw.
		/// </summary>
		public virtual decimal CalculateBenefitFromDeDup_GiB( IGenericAtomicWorkload atomicWorkload ) {
			if (!savingRulesForUseCase.CanConsiderDeduplication)
				return 0;
			else
				return 0 - (atomicWorkload.DataSize_GiB * (atomicWorkload.InternalDuplication_Percent / 100));
		}
		public virtual decimal CalculateBenefitFromCompression_GiB(IGenericAtomicWorkload atomicWorkload) {
			if (!savingRulesForUseCase.CanConsiderCompression)
				return 0;
			else
				return 0 - (atomicWorkload.DataSize_GiB * (atomicWorkload.Compression_Percent / 100));
		}

        /// <summary>
        /// The decimal value how much space savings from deduplication and compression. It will be "0" if saving plugins didn't applied during "Deduct Media Requirement".
        /// </summary>
        /// <param name="atomicWorkload">Provide the workloda.DataSize_GiB.</param>
        public virtual decimal CalculateBenefitFromDedupeAndCompression_GiB(IGenericAtomicWorkload atomicWorkload) {
            // The combined saving uses a single percentage of its own rather than adding the
            // separate deduplication and compression percentages.
            if (!savingRulesForUseCase.CanconsiderDedupAndCompression)
                return 0;
            else
                return 0 - (atomicWorkload.DataSize_GiB * (atomicWorkload.DeduplicationPlusCompression_Percent / 100));
        }
		public virtual decimal CalculateCloneOverhead_GiB( IGenericAtomicWorkload atomicWorkload ) {
			var useCaseOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;

			if( useCaseOptions.GaldaLor_ClonesEnabled == false ) {
				return 0;
			}

			return 0;
		}
		public decimal CalculateFreeSpace_GiB( IAtomicWorkload atomicWorkload, decimal subTotalSoFar_GiB ) {
			var useCaseOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;
			var thinProvisioningOptions = useCaseOptions.ThinProvisioning;

			var overheadFactorSpecifiedByUser = thinProvisioningOptions.ExpectedFreeSpace_Pct;
			// Thin provisioning scales the requested free percentage: 20% with a proportion of 50
			// leaves 10%.
			if( thinProvisioningOptions.GaldaLor_UseThinProvisioning ) {
				overheadFactorSpecifiedByUser = overheadFactorSpecifiedByUser * (thinProvisioningOptions.GaldaLor_FreeSpaceProportionToThinProvision / 100);
			}

			var size = CalculateOverheadGivenSizeAndExpectedOverheadProportion_Pct( subTotalSoFar_GiB, overheadFactorSpecifiedByUser );

			return size;
		}
		public decimal CalculateFreeSpaceForSnapVault_GiB( IAtomicWorkload atomicWorkload, decimal subTotalSoFar_GiB ) {
			var overheadFactorSpecifiedByUser = atomicWorkload.UseCase.WorkloadProvisioningOptions.GaldaLor_SnapVaultFreeSpace;

			return CalculateOverheadGivenSizeAndExpectedOverheadProportion_Pct( subTotalSoFar_GiB, overheadFactorSpecifiedByUser );
		}
		public decimal CalculateSnapshotOverhead_GiB( IGenericAtomicWorkload workload ) {
			var snapShotConsumptionCalculator = MakeSnapshotConsumptionCalculator( workload );
			// The calculator's factor is a multiple of the data size, so 0.19 on 1000 GiB adds 190
			// GiB.
			return snapShotConsumptionCalculator.CalculateSnapshotOverheadFactor() * workload.DataSize_GiB;
		}
		public DerivedMediaRequirement DetermineSnapVaultMediaRequirement( IGenericAtomicWorkload atomicWorkload ) {
			savingRulesForUseCase = new SavingRulesForSite(atomicWorkload.UseCase, SiteBasis.Backup).Apply();

			var useCaseOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;
			if (!useCaseOptions.GaldaLor_SnapVaultEnabled) {
				return null;
			}
			// Counts each monthly snapshot as 30 days and each weekly as 7, and keeps the longer
			// window. For example, 3 monthly and 8 weekly give max(90, 56) = 90; 2% turnover then
			// gives 1.8, so 500 GiB of data adds 900 GiB.
			var daysWorthOfComparison = Math.Max(useCaseOptions.GaldaLor_SnapVaultRetentionCountForMonthlySnapshots * 30, useCaseOptions.GaldaLor_SnapVaultRetentionCountForWeeklySnapshots * 7);
			var multiplyChangeFactorByThisForTotalCostOfSnapshots = (atomicWorkload.BlockTurnOverPerActiveDay_Percent / 100M) * daysWorthOfComparison;

			var size = new MediaRequirementSize_GiB {
				DataSize_GiB = atomicWorkload.DataSize_GiB,
				BenefitFromDeDup_GiB = CalculateBenefitFromDeDup_GiB( atomicWorkload ),
				BenefitFromCompression_GiB = CalculateBenefitFromCompression_GiB(atomicWorkload),
				BenefitFromDedupAndCompression_GiB = CalculateBenefitFromDedupeAndCompression_GiB(atomicWorkload),
				SnapshotCost_GiB = atomicWorkload.DataSize_GiB * multiplyChangeFactorByThisForTotalCostOfSnapshots,
				CloneCost_GiB = 0
			};
			
			// Backup free space uses its own SnapVault percentage and ignores the
			// thin-provisioning settings.
			size.FreeSpace_GiB = CalculateFreeSpaceForSnapVault_GiB( atomicWorkload, size.Total_GiB );

			var derived = new DerivedMediaRequirement( atomicWorkload, size ) {
				SiteBasis = SiteBasis.Backup,
				ExpectedRaidType = CM.RAID.RaidType.RAID_DP,
				ExpectedDriveType = this.DetermineRoughDriveTypeBySiteBasisFromOurUseCaseDiskChoice(atomicWorkload.UseCase, SiteBasis.Backup)
			};

			return derived;
		}
		public virtual CM.DriveType DetermineRoughDriveTypeForPrimaryStorageFromOurUseCaseDiskChoice( IUseCase useCase ) {
			var diskChoice = useCase.WorkloadProvisioningOptions.DiskChoice;

			return diskChoice.GaldaLor_UseSata ? CM.DriveType.SATA : CM.DriveType.FC; // user case settings are trump here.
		}
		/// <summary>
		/// Production follows the disk choice. Its mirror keeps that type only when the offsite
		/// mirror has matching performance, and otherwise uses SATA, as both backup sites do. Any
		/// other site value throws NotImplementedException.
		/// </summary>
		public CM.DriveType DetermineRoughDriveTypeBySiteBasisFromOurUseCaseDiskChoice( IUseCase useCase, SiteBasis siteBasis ) {
			var driveTypeForProductionStorage = DetermineRoughDriveTypeForPrimaryStorageFromOurUseCaseDiskChoice( useCase );

			var useCaseOptions = useCase.WorkloadProvisioningOptions;

			switch( siteBasis ) {
				case SiteBasis.Production:
					return driveTypeForProductionStorage;
				case SiteBasis.ProductionRecovery:
					return useCaseOptions.OffsiteMirrorHasMatchingPerformance ? driveTypeForProductionStorage : CM.DriveType.SATA;
				case SiteBasis.Backup:
					return CM.DriveType.SATA;
				case SiteBasis.BackupRecovery:
					return CM.DriveType.SATA;
			}

			throw new NotImplementedException();
		}
		/// <summary>
		/// Percent inputs are divided by 100 into the factors the calculator expects, and the
		/// retention counts are copied as given.
		/// </summary>
		SnapshotConsumptionCalculator MakeSnapshotConsumptionCalculator( IGenericAtomicWorkload workload ) {
			var useCase = workload.UseCase;

			var useCaseOptions = useCase.WorkloadProvisioningOptions;

			var calculator = new SnapshotConsumptionCalculator {
				EnableSnapshots = useCaseOptions.GaldaLor_SnapshotsEnabled,
				ActiveDaysPerWeek = workload.ActiveDaysPerWeek,
				BlockTurnOverDailyOverlap_Factor = workload.BlockTurnOverDailyOverlap_Percent / 100M,
				BlockTurnOverPerDay_Factor = workload.BlockTurnOverPerActiveDay_Percent / 100M,
				SnapshotRetentionCountForDailySnapshots = useCaseOptions.GaldaLor_SnapshotRetentionCountForDailySnapshots,
				SnapshotRetentionCountForWeeklySnapshots = useCaseOptions.GaldaLor_SnapshotRetentionCountForWeeklySnapshots
			};

			return calculator;
		}
	}
}
