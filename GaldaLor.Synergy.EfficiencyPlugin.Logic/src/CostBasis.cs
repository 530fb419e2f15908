/*
 * Currency choice and the default power and floor-space rates used when working out costs.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public enum CostCurrency {[GaldaLorDisplayName("Curr_USD")] USD, [GaldaLorDisplayName("Curr_EUR")] EUR }

	public interface ICostBasis
	{
		decimal DefaultCostOfPower_perKwH { get; }
		decimal DefaultCostOfFloorSpace_perSquareMetre_perMonth { get; }

		string CurrencyDisplayStr { get; }
		CostCurrency Currency { get; }
	}
}
