/*
 * Builds the four-year cooling chart data: one series per vendor, with one point per year holding
 * that vendor's estimated cooling load for that year. For each year it asks the engine for the
 * vendor's results. It then adds up a flat per-shelf figure chosen by drive type, times the
 * external shelf count, and a flat per-storage-system figure, times the system count. The chart
 * title, caption and index passed to the base class decide where and how the series appear.
 */
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    [Automatic]
    [AutoTest]
    public class FourYearCoolingRequirement : AbstractFourYearSeriesFactory
    {
        /// <summary>
        /// Passes the chart title, the per-year caption with its BTU/hr unit, and the chart index
        /// to the base class, which supplies the Labels and Years used in GetSeries.
        /// </summary>
        public FourYearCoolingRequirement()
            : base("Cooling Required", "Cooling required (BTU/hr) each year", ISeriesChartIndex.FourYearCoolingRequirement)
        {
        }

        /// <summary>
        /// Each series is named and grouped by the vendor's name, so two vendors with the same name
        /// give two series with matching Name and Group. Points are produced lazily and run one
        /// engine lookup per year whenever the series is enumerated.
        /// </summary>
        public override IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine)
        {
            return
                engine.Vendors.Select(vendor => vendor).Select(
                    vendor => new SeriesDefinition
                              {
                                  Name = vendor.Name,
                                  Group = vendor.Name,
                                  Labels = Labels,
                                  Points =
                                      Years.Select(year => new { year, results = engine.GetResultsForVendorForYear(vendor, year) }).
                                      Select(a=>CalculateCoolingRequirementForSite(a.results))
                              });
        }

        /// <summary>
        /// Sums two parts: every shelf summary's per-shelf figure times its ExternalShelfCount,
        /// plus every storage-system summary's per-system figure times its TotalCount. With no
        /// summaries both sums are zero, so the result is 0. Example: 3 HDD shelves and 2 systems
        /// give 1410*3 + 2686*2 = 4230 + 5372 = 9602.
        /// </summary>
        public decimal CalculateCoolingRequirementForSite(ResultsForYearForVendor results)
        {
            var shelfTotal =
            results.SummarizeShelfInformation().Select(shelfInfo => CalculateCoolingRequiredPerShelf(shelfInfo) * shelfInfo.ShelfInformation.ExternalShelfCount)
                .Sum();

            var sysTotal =
            results.SummarizeStorageSystemInformation().Select(
                sysInfo => CalculateCoolingRequiredPerStorageSystem(sysInfo) * sysInfo.TotalCount).Sum();

            return shelfTotal + sysTotal;
        }

        /// <summary>
        /// The per-shelf figure depends only on the drive type of the shelf summary: HDD shelves
        /// count 1410 and SSD shelves 1024.
        /// </summary>
        public decimal CalculateCoolingRequiredPerShelf(DriveAndShelfInformation shelfInfo)
        {
            switch (shelfInfo.DriveCapacitySummary.DriveType)
            {
                case DriveType.FC_SAS: case DriveType.SATA: return 1410;
                case DriveType.Ssd: return 1024;
                default: throw new System.NotImplementedException();
            }
        }

        /// <summary>
        /// Every storage system counts the same fixed 2686, whatever its tag or model.
        /// </summary>
        public decimal CalculateCoolingRequiredPerStorageSystem(StorageSystemInformation sysInfo)
        {
            var tag = sysInfo.Tag;
            return 2686;
        }
    }
}
