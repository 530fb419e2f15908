/*
 * Estimates the yearly power and cooling cost for one vendor's results. A fixed per-unit yearly
 * cost is computed once from hard-coded factors, the hours in a year, the price per kWh and the
 * power-usage effectiveness. GetAnnualCost multiplies it by a unit count: 2 per external shelf and
 * 8 per storage system.
 */
using System.Linq;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class PowerCostEstimator : ICostEstimator
    {
        public PowerCostEstimator(SolutionOptions options)
        {
            var voltsHdd = new decimal(0.11);
            var ampsHdd = new decimal(0.8);
            var hoursPerYear = new decimal(365*24);
            var ampsHddPerYear = voltsHdd*ampsHdd*hoursPerYear;
            // With the fixed factors, 0.11 * 0.8 * 8760 = 770.88. At 0.1013 per kWh and an
            // effectiveness of 2, this gives 770.88 * 0.1013 * 2 ≈ 156.18 per unit per year.
            CostPerAmpPerYear = ampsHddPerYear*options.CostOfPower_perKwH* options.PowerUsageEffectiveness;
            CostName = "Power and Cooling";
        }

        #region ICostEstimator Members

        public string CostName { get; private set; }
        public decimal CostPerAmpPerYear { get; set; }

        /// <summary>
        /// Example: 10 external shelves and 2 storage systems give 10*2 + 2*8 = 36 units, costing
        /// 36 * CostPerAmpPerYear.
        /// </summary>
        public CostEstimate GetAnnualCost(ResultsForYearForVendor results)
        {
            return new CostEstimate(CostName, CostPerAmpPerYear*CalculatePower(results));
        }

        /// <summary>
        /// Shelf and storage-system summaries are summed separately, so with neither the result is
        /// 0 and the cost is 0.
        /// </summary>
        public decimal CalculatePower(ResultsForYearForVendor results)
        {
            var shelfTotal =
            results.SummarizeShelfInformation().Select(shelfInfo => CalculatePowerRequiredPerShelf(shelfInfo) * shelfInfo.ShelfInformation.ExternalShelfCount)
                .Sum();

            var sysTotal =
                results.SummarizeStorageSystemInformation().Select(
                    sysInfo => CalculatePowerRequiredPerStorageSystem(sysInfo)*sysInfo.TotalCount).Sum();

            return shelfTotal + sysTotal;
        }

        /// <summary>
        /// Every shelf counts 2, whatever its drives.
        /// </summary>
        public decimal CalculatePowerRequiredPerShelf(DriveAndShelfInformation shelfInfo)
        {
            return new decimal(2);
        }

        /// <summary>
        /// Every storage system counts 8, whatever its kind.
        /// </summary>
        public decimal CalculatePowerRequiredPerStorageSystem(StorageSystemInformation sysInfo)
        {
            return new decimal(8);
        }

        #endregion
    }
}
