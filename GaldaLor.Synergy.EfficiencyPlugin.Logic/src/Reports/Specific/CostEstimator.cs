/*
 * Combines the rack-space and power estimators and returns one named yearly cost from each for a
 * given year's vendor results, in that order.
 */
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class CostEstimator
    {
        public CostEstimator(SolutionOptions options)
        {
            Estimators = new List<ICostEstimator> { new RackSpaceCostEstimator(options), new PowerCostEstimator(options) };
        }

        public IEnumerable<ICostEstimator> Estimators { get; set; }

        public IEnumerable<CostEstimate> GetAnnualCosts(ResultsForYearForVendor results)
        {
            // Select is lazy, so the estimators run again each time the result is enumerated, and
            // they use the Estimators list as it is at that moment.
            return Estimators.Select(e => e.GetAnnualCost(results));
        }
    }
}
