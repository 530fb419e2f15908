/*
 * Atomic workload exposing the space-reduction percentages and daily block turnover figures that
 * vendor media calculators read for generic workloads.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.ComponentModel;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface IGenericAtomicWorkload : IAtomicWorkload, INotifyPropertyChanged
	{
		decimal InternalDuplication_Percent { get; }
		decimal Compression_Percent { get; }
		decimal DeduplicationPlusCompression_Percent { get; }

		decimal BlockTurnOverPerActiveDay_Percent { get; }
		decimal BlockTurnOverDailyOverlap_Percent { get; }
		int ActiveDaysPerWeek { get; }
	}
}
