/*
 * Produces the label/value lists that capacity and drive-role charts bind to. Each builder returns
 * a new list on every call, so callers can replace a chart's series without sharing state between
 * calls. The drive-role series is read from a DriveCountSummary, and the capacity series is built
 * from two capacity figures.
 */
using System.Collections.Generic;

using MathLab = GaldaLor.Synergy.CommonMath;
using _Builder = GaldaLor.Synergy.Model.Building;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
    public static class ChartSeriesBuilder
    {
        /// <summary>
        /// Usable comes first and takes the given unit in its label, while the marketed entry is
        /// always labelled in TB whatever unit is passed.
        /// </summary>
        public static List<ChartSeriesItem> BuildCapacityChartSeries(decimal marketCapacity, decimal usableCapacity, string unit = "TiB")
        {
            return new List<ChartSeriesItem>
            {
                new ChartSeriesItem
                {
                    ItemName = $"Usable ({unit})",
                    Value = usableCapacity
                },
                new ChartSeriesItem
                {
                    ItemName ="Marketed (TB)",
                    Value= marketCapacity
                }
            };
        }

        public static List<ChartSeriesItem> BuildDiskCountChartSeries(MathLab.DriveCountSummary driveCountSummary)
        {
            // A null summary is replaced by one built from (0, 0), so the chart still gets its
            // fixed entries instead of failing on the property reads below.
            if (driveCountSummary == null)
                driveCountSummary = new MathLab.DriveCountSummary(0, 0);

            List<ChartSeriesItem> chartSeries = new List<ChartSeriesItem>();
            chartSeries.Add(new ChartSeriesItem { ItemName = "Data", Value = driveCountSummary.DataCount });
            chartSeries.Add(new ChartSeriesItem { ItemName = "Parity", Value = driveCountSummary.ParityCount });
            // Both spare kinds share one slice; for example, 2 shelf-rounding spares and 3 policy
            // spares give Spares = 5.
            chartSeries.Add(new ChartSeriesItem { ItemName = "Spares", Value = driveCountSummary.ShelfRoundingSpareCount + driveCountSummary.PolicyBasedSpareCount });
            chartSeries.Add(new ChartSeriesItem { ItemName = "Dedicated", Value = driveCountSummary.DedicatedCount});
            // Mirrored appears only when its count is positive, so callers can see four or five
            // entries.
            if (driveCountSummary.MirrorCount > 0)
            {
                chartSeries.Add(new ChartSeriesItem { ItemName = "Mirrored", Value = driveCountSummary.MirrorCount });
            }

            return chartSeries;
        }
    }

    public class ChartSeriesItem
    {
        public string ItemName { get; set; }
        public decimal Value { get; set; }
    }
}
