/*
 * Static helpers for the yearly disk requirement charts, which supply year labels for the x axis,
 * bordered stacked column series and drive counts drawn from the engine's per-vendor results.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls
{
    public static class ChartHelper
    {
        /// <summary>
        /// The labels come from one comma-separated resource, split once when the class is first
        /// used.
        /// </summary>
        static ChartHelper()
        {
            YearAxisLabels = Resources.FourYearAxisLabels.Split(',');
        }

        public static string[] YearAxisLabels { get; private set; }

        /// <summary>
        /// Labels exactly the first four points, so the series needs at least four points and the
        /// resource at least four entries, or indexing throws.
        /// </summary>
        public static void SetXAxisLabelsByYear(Series series)
        {
            for (int i = 0; i < 4; ++i)
            {
                series.Points[i].AxisLabel = YearAxisLabels[i];
            }
        }

        /// <summary>
        /// Sums TotalCount over entries of the given drive type; matching entries with 3 and 5
        /// drives give 8, and an empty sequence gives 0.
        /// </summary>
        public static int CountDrivesOfType(DriveType driveType, IEnumerable<DriveInformation> allDriveInfo)
        {
            int driveCount = 0;

            foreach (DriveInformation driveInfo in allDriveInfo)
            {
                if (driveInfo.DriveCapacitySummary.DriveType == driveType)
                { driveCount += driveInfo.DriveCountSummary.TotalCount; }
            }

            return driveCount;
        }

        public static Series MakeStackedColumnSeries(string seriesName, string groupName)
        {
            var newSeries = new Series(seriesName);
            newSeries.Type = SeriesChartType.StackedColumn;
            // Series sharing a StackedGroupName stack into one column beside other groups; with a
            // null group name the attribute is left unset.
            if (groupName != null) { newSeries["StackedGroupName"] = groupName; }
            newSeries.BorderWidth = 1;
            newSeries.BorderColor = Color.Black;
            newSeries.BorderStyle = ChartDashStyle.Solid;

            return newSeries;
        }

        /// <summary>
        /// Fetches the vendor's results for the year from the engine and returns their drive
        /// summary.
        /// </summary>
        public static IEnumerable<DriveInformation> SumDriveInformationForVendorForYear(
            EfficiencyEngine engine, IVendor vendor, int year)
        {
            ResultsForYearForVendor resultForVendor = engine.GetResultsForVendorForYear(vendor, year);
            return resultForVendor.SummarizeDriveInformation();
        }
    }
}
