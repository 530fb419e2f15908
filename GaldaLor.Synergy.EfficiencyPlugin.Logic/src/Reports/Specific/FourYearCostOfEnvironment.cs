/*
 * Builds one series for each pair of vendor and cost estimator, with vendors in the outer loop.
 * Each series has one point per year: that estimator's annual cost for the vendor's results in
 * that year.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    /// <summary>
    /// A series factory that returns a partial breakdown for the cost of
    /// environment for each of four years (Now, EOY1, EOY2, EOY3), one series
    /// per vendor and cost estimator.
    /// </summary>
    [Automatic, AutoTest]
    public class FourYearCostOfEnvironment : AbstractFourYearSeriesFactory
    {
        public FourYearCostOfEnvironment() : base("Cost of Environment", @"Partial breakdown of cost of environment ", ISeriesChartIndex.FourYearCostOfEnvironment){}

        public FourYearCostOfEnvironment(string currency)
            : base("Cost of Environment", @"Partial breakdown of cost of environment (" + currency + ")", ISeriesChartIndex.FourYearCostOfEnvironment)
        {

        }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            var estimators = new CostEstimator(engine.Options).Estimators;

            // Title is rebuilt from the engine's currency on every call, replacing whatever the
            // constructor set.
            this.Title = @"Partial breakdown of cost of environment (" + engine.Options.CostBasis.CurrencyDisplayStr + ")";
            
            return
                from estimatorVendor in engine.Vendors.Select(v => new { vendor = v, server = v })
                from estimator in estimators
                select new { estimatorVendor, estimator } into a
                select GetSeriesDefinitionForVendorAndEstimator(engine, a.estimatorVendor.vendor, a.estimator);
        }

        /// <summary>
        /// Points are computed lazily, with one GetResultsForVendorForYear call per year when they
        /// are enumerated. Math.Round with zero digits rounds halves to even, so 1234.5 becomes
        /// 1234 and 1235.5 becomes 1236.
        /// </summary>
        public SeriesDefinition GetSeriesDefinitionForVendorAndEstimator(EfficiencyEngine engine, IVendor vendor, ICostEstimator estimator)
        {
            return new SeriesDefinition
            {
                Name = string.Format("{0} {1}", vendor.Name, estimator.CostName),
                Group = vendor.Name,
                Labels = this.Labels,
                Points = from year in this.Years
                         let results = engine.GetResultsForVendorForYear(vendor, year)
                         select new { year, results } into a
                         select Math.Round(estimator.GetAnnualCost(a.results).DollarsPerYear, 0)
            }; 
        }
    }
}
