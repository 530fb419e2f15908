/*
 * Editable sizing inputs for a generic use case: data size in TiB, yearly growth, block turnover
 * per active day and its overlap, active days per week, and duplication and compression
 * percentages.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface IProvidesGenericUseCaseProperties : IUseCase
	{
		decimal DataSize_TiB { get; set; }
		decimal BlockTurnOverPerActiveDay_Percent { get; set; }
		decimal BlockTurnOverDailyOverlap_Percent { get; set; }
		int ActiveDaysPerWeek { get; set; }
		decimal DataGrowthPerYear_Percent { get; set; }

		decimal InternalDuplication_Percent { get; set; }
		decimal Compression_Percent { get; set; }
		decimal DeduplicationPlusCompression_Percent { get; set; }
	}
}
