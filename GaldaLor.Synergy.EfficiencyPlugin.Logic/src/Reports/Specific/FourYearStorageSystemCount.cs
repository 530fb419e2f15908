/*
 * Charts, for each engine vendor in engine order, how many storage systems are in use in each year
 * of Years, with one series per vendor named and grouped by the vendor's name and no vendor left
 * out.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [AutoTest]
    [Automatic]
    public class FourYearStorageSystemCount : AbstractFourYearSeriesFactory
    {
        public FourYearStorageSystemCount()
            : base("Storage Systems by Year", "Storage systems in use in each year", ISeriesChartIndex.FourYearStorageSystemCount)
        {
        }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            // Each point sums TotalCount over all storage system summaries for that vendor and
            // year, and a year with no summaries gives 0.
            return from vendor in from vendor in engine.Vendors select vendor

                   select new SeriesDefinition()
                   {
                       Name = vendor.Name,
                       Group = vendor.Name,
                       Labels = Labels,
                       Points =
                           from year in Years
                           select (from sysInfo in engine.GetResultsForVendorForYear(vendor, year).SummarizeStorageSystemInformation()
                                   select (decimal)sysInfo.TotalCount).Sum()
                   };
        }
    }
}
