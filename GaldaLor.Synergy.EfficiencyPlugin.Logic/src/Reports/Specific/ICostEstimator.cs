/*
 * Produces a named annual cost estimate from one vendor's results for one year.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
	public interface ICostEstimator
	{
		string CostName { get; }
		CostEstimate GetAnnualCost(ResultsForYearForVendor results);
	}
}
