/*
 * Charts how many drives of each drive type each vendor has in use in each year of Years.
 * GetSeries pairs every engine vendor with the two drive types and builds a series for each pair
 * through MakeSeriesDefinition. A pair is kept only if its last year has drives. Vendors keep the
 * engine's order, with FcAl before FcAlDcm for each vendor.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [AutoTest]
    [Automatic]
    public class FourYearDiskType : AbstractFourYearSeriesFactory
    {
        public FourYearDiskType()
            : base("Drives by Year", "Drives in use in each year", ISeriesChartIndex.FourYearDiskType)
        {
        }

        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            // Only these two types get series, and drives of any other type are never counted. A
            // pair is dropped when its final point is zero, even if earlier years had drives:
            // counts of 4, 6, 0, 0 give no series.
            DriveType[] types = { DriveType.FcAl, DriveType.FcAlDcm };

            // want to maintain ordering of vendors because they are better than random
            return from vendor in from vendor in engine.Vendors select vendor
                   from type in types
                   select new { vendor, type } into a
                   select new { a, series = MakeSeriesDefinition(engine, a.vendor, a.type) } into a 
                   where a.series.Points.Last() > 0
                   select  a.series;
        }

        SeriesDefinition MakeSeriesDefinition(EfficiencyEngine engine, IVendor vendor, DriveType type)
        {
            // Each point sums TotalCount over the drive summaries for that vendor and year whose
            // type matches; a year with no matching summary gives 0.
            return new SeriesDefinition()
            {
                Name = string.Format("{0} {1}", vendor.Name, GaldaLorModelBuilder.NameDriveType(type)),
                Group = vendor.Name,
                Labels = Labels,
                Points = from year in Years
                         select
                             (from driveInfo in engine.GetResultsForVendorForYear(vendor, year).SummarizeDriveInformation()
                              where driveInfo.DriveCapacitySummary.DriveType == type
                              select (decimal)driveInfo.DriveCountSummary.TotalCount).Sum()

            };
        }
    }
}
