/*
 * Holds one named yearly cost figure, such as "Rack Space" or "Power and Cooling", as produced by
 * the estimators.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class CostEstimate
    {
        public CostEstimate(string name, decimal dollarsPerYear)
        {
            Name = name;
            DollarsPerYear = dollarsPerYear;
        }

        public string Name { get; set; }
        public decimal DollarsPerYear { get; set; }
    }
}
