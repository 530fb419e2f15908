/*
 * Sizes the baseline vendor. Every savings hook returns zero, so only clone overhead adds to the
 * data, and the primary drive type follows the use case's disk choice.
 */
using System;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable]
	public class UnOptimizedGaldaLorMediaDeriver : GaldaLorMediaDeriver, IVendorSpecificMediaDeriver
	{
		public override decimal CalculateBenefitFromDeDup_GiB(IGenericAtomicWorkload atomicWorkload)
		{
			return 0M;
		}

		public override decimal CalculateBenefitFromCompression_GiB(IGenericAtomicWorkload atomicWorkload)
		{
			return 0M;
		}

		public override decimal CalculateBenefitFromDedupeAndCompression_GiB(IGenericAtomicWorkload atomicWorkload)
		{
			return 0M;
		}

		public override decimal CalculateCloneOverhead_GiB(IGenericAtomicWorkload atomicWorkload)
		{
			var provisioningOptions = atomicWorkload.UseCase.WorkloadProvisioningOptions;
			// With clones off, the overhead is zero whatever count is configured.
			if (!provisioningOptions.GaldaLor_ClonesEnabled)
				return 0M;
			var cloneCountForFullWorkoad = provisioningOptions.GaldaLor_CloneCountForFullWorkoad;
			// Each clone is a full copy: 100 GiB with a count of 3 adds 300 GiB.
			return atomicWorkload.DataSize_GiB * cloneCountForFullWorkoad;
		}

		public override CommonMath.DriveType DetermineRoughDriveTypeForPrimaryStorageFromOurUseCaseDiskChoice(IUseCase useCase)
		{
			var diskChoice = useCase.WorkloadProvisioningOptions.DiskChoice;
			if (diskChoice.StatusQuo_UseSata)
				return CommonMath.DriveType.SataHDD;
			// Any choice other than SATA gets FC drives.
			return CommonMath.DriveType.FcHDD;
		}
	}
}
