/*
 * Builds one series per vendor and drive count extractor, named from both, with one point for each
 * entry in Years (0 to 3 by default). Each point sums the extractor over the summarized drive
 * information of that vendor's results for that year.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [Automatic, AutoTest]
    public class FourYearDiskRole : AbstractFourYearSeriesFactory
    {
        public FourYearDiskRole()
            : base("Drive Roles by Year", @"Drives roles by year", ISeriesChartIndex.FourYearDiskRole)
        {
        }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            // Vendors form the outer loop, so each vendor's series come out together. Results are
            // fetched anew for each extractor and year when the points are enumerated.
            return engine
                .Vendors
                .Select(vendor => vendor)
                .SelectMany(
                    (vendor) => DriveCountExtractor.DefaultExtractors,
                    (vendor, extractor) => new SeriesDefinition
                    {
                        Name = string.Format("{0} {1}", vendor.Name, extractor.Name),
                        Group = vendor.Name,
                        Labels = this.Labels,
                        Points =
                            Years.Select(
                                year => engine.GetResultsForVendorForYear(vendor, year)
                                    .SummarizeDriveInformation()
                                    .Select(driveInfo => extractor.Method.Invoke(driveInfo))
                                    .Sum()),
                    });
        }
    }
}
