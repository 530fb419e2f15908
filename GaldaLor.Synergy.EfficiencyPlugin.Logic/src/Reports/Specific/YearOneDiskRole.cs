/*
 * Builds one pie series for year one per vendor that passes VendorFilter, each drawn in a chart
 * area named after its vendor. Each slice sums one default drive count extractor over the
 * summarized drive information of that vendor's year-one results.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [Automatic, AutoTest]
    public class YearOneDiskRole : AbstractFourYearSeriesFactory
    {
        public delegate bool VendorFilterMethod(IVendor vendor);
        public YearOneDiskRole()
            : base("Drive Roles at EOY1", @"Drives roles at EOY1", ISeriesChartIndex.YearOneDiskRole)
        {
            this.Years = new int[] { 1 };
            this.Labels = new string[] { "EOY1"};
            // By default only the vendor whose name equals this fixed string, compared
            // case-sensitively, is kept.
            VendorFilter = v => v.Name.Equals("GaldaLor");
        }

        public VendorFilterMethod VendorFilter { get; set; }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            var year = Years[0];
            var vendors = engine
                .Vendors
                .Where(vendor => VendorFilter(vendor));
            var extractors = DriveCountExtractor.DefaultExtractors;

            // Results are fetched again for each extractor when the points are enumerated.
            // Example: three drive information entries giving 4, 2 and 0 under one extractor make
            // a slice of 6.
            return
                vendors.Cast<IVendor>()
                    .Select((vendor) => new SeriesDefinition
                    {
                        Name = vendor.Name,
                        Group = vendor.Name,
                        Labels = extractors.Select(e => e.Name),
                        SeriesFactory = new Series(vendor.Name)
                        {
                            Type = Dundas.Charting.WinControl.SeriesChartType.Pie,
                            ChartArea = vendor.Name,
                            CustomAttributes = "PieLabelStyle=Outside,PieLineColor=Blue",
                        },
                        Points =
                            extractors.Select(extractor => engine.GetResultsForVendorForYear(vendor, year)
                                .SummarizeDriveInformation()
                                .Select(driveInfo => extractor.Method.Invoke(driveInfo))
                                .Sum()),
                    });
        }
    }
}
