/*
 * Charts, for each engine vendor in engine order, the number of shelves in use in each year of
 * Years, with one series per vendor named and grouped by the vendor's name. Every vendor gets a
 * series, even one whose points are all zero.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [AutoTest]
    [Automatic]
    public class FourYearShelfCount : AbstractFourYearSeriesFactory
    {
        public FourYearShelfCount()
            : base("Shelves by Year", "Shelves in use in each year", ISeriesChartIndex.FourYearShelfCount)
        {
        }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            // Each point adds external and internal shelf counts across all shelf summaries for
            // that vendor and year: summaries of 2 external plus 1 internal and 0 external plus 3
            // internal give 6.
            return from vendor in from vendor in engine.Vendors select vendor

                   select new SeriesDefinition()
                    {
                        Name = vendor.Name,
                        Group = vendor.Name,
                        Labels = Labels,
                        Points =
                            from year in Years
                            select (from shelfInfo in engine.GetResultsForVendorForYear(vendor, year).SummarizeShelfInformation()
                                    select (decimal)shelfInfo.ShelfInformation.ExternalShelfCount + (decimal)shelfInfo.ShelfInformation.InternalShelfCount).Sum()
                    };
        }
    }

}
