/*
 * Estimates the yearly rack-space cost: floor-space price per square metre per month, times floor
 * space per rack, times 12 months, gives a cost per rack per year. This is charged pro rata on the
 * rack units RackSpace calculates for the year's results.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class RackSpaceCostEstimator : ICostEstimator
    {
        public RackSpaceCostEstimator(SolutionOptions options)
        {
            // Example: 16.67 per square metre per month on 1 square metre per rack gives 16.67 * 1
            // * 12 = 200.04 per rack per year.
            CostPerRackPerYear = options.CostOfFloorSpace_perSquareMetre_perMonth*options.FloorSpacePerRack*12;
            RackUnitsPerRack = options.RackUnitPerRack;
            CostName = "Rack Space";
        }

        public string CostName { get; private set; }
        public decimal CostPerRackPerYear { get; set; }
        public decimal RackUnitsPerRack { get; set; }

        public CostEstimate GetAnnualCost(ResultsForYearForVendor results)
        {
            return new CostEstimate(CostName, CalculateRackSpaceCostPerYear(results));
        }

        /// <summary>
        /// (rack units / RackUnitsPerRack) * CostPerRackPerYear
        /// </summary>
        /// <param name="results"></param>
        public decimal CalculateRackSpaceCostPerYear(ResultsForYearForVendor results)
        {
            var rackunits = new RackSpace(results).GetCalculatedRackSpaceRequirement();
            var racks = rackunits/RackUnitsPerRack;
            return racks*CostPerRackPerYear;
        }
    }
}
