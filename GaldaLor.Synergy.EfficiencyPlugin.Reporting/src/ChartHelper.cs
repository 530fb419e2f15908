/*
 * Prepares charts for slides: it turns series into 100% stacked bars and colours them from a fixed
 * palette. It also rebuilds the chart areas, with an axis label format fitted to the data, and
 * paints the chart into a bitmap. FixChartAreas reads the current series both for area names and
 * for the largest value. It should therefore run after all series and their ChartArea names are in
 * place.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using Dundas.Charting.WinControl;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class ChartHelper
    {
        public static Series MakeStacked(this Series series, string groupName)
        {
            // StackedBar100 draws each bar's segments as shares of that bar's total. A null
            // groupName leaves StackedGroupName unset, so those series stack in one shared group.
            series.Type = SeriesChartType.StackedBar100;

            if (null != groupName)
                series["StackedGroupName"] = groupName;

            series.BorderWidth = 1;
            series.BorderColor = Color.Black;
            series.BorderStyle = ChartDashStyle.Solid;

            return series;
        }

        public static Bitmap RenderBitmap(this Chart chart, Size size)
        {
            // The Graphics is disposed here, but the returned bitmap belongs to the caller to
            // dispose.
            var bmp = new Bitmap(size.Width, size.Height);

            using (var gfx = Graphics.FromImage(bmp))
                chart.Printing.PrintPaint(gfx, new Rectangle(0, 0, size.Width, size.Height));

            return bmp;
        }

        public static IEnumerable<Color> YieldGaldaLorColors()
        {
            yield return Color.FromArgb(0x00, 0x67, 0xc5);
            yield return Color.FromArgb(0x61, 0x63, 0x65);
            yield return Color.FromArgb(0xb2, 0xb4, 0xb3);
            yield return Color.FromArgb(0x00, 0x9f, 0xda);
            yield return Color.FromArgb(0x58, 0xa6, 0x18);
            yield return Color.FromArgb(0xf9, 0x46, 0x1c);
            yield return Color.FromArgb(0x61, 0x4d, 0x7d);
            yield return Color.FromArgb(0x65, 0x55, 0x1c);
            yield return Color.FromArgb(0x9e, 0x30, 0x39);
        }

        public static void ApplyGaldaLorColors(this SeriesCollection seriesCollection)
        {
            // Pairs series with colours in order and stops when either runs out, so a tenth series
            // keeps its existing colour.
            var e = seriesCollection.GetEnumerator();
            var e2 = YieldGaldaLorColors().GetEnumerator();

            while (e.MoveNext() && e2.MoveNext())
                ((Series)e.Current).Color = e2.Current;
        }

        public static void FixChartAreas(this Chart chart)
        {
            // Existing areas are dropped first. Then one area is made for each distinct ChartArea
            // name, in the order series first use it, and every area gets the same label format
            // computed over all series.
            chart.ChartAreas.Clear();

            var areaNames = chart.Series.Cast<Series>().Select(s => s.ChartArea).Distinct();

            foreach (var areaName in areaNames)
            {
                var area = new ChartArea { Name = areaName };
                area.AxisY.LabelStyle.Format = ChartHelper.ChooseAxisLabelFormat(chart);
                chart.ChartAreas.Add(area);
            }
        }

        public static string ChooseAxisLabelFormat(Chart chart)
        {
            // Takes each point's largest Y value across every series, converted from double to
            // decimal. Enumerable.Max throws InvalidOperationException when the chart has no
            // points at all.
            var maximum = chart.Series.Cast<Series>().SelectMany(s => s.Points.Cast<DataPoint>(), (s, p) => (decimal)p.YValues.Max()).Max();

            return ChartHelper.ChooseAxisLabelFormatGivenMaximumValue(maximum);
        }

        public static string ChooseAxisLabelFormatGivenMaximumValue(decimal max)
        {
            // The comparisons are strict, so exactly 1,000,000 still uses "#,##0". 2,500,000,000
            // uses the three trailing commas to divide by 10^9 and shows as 2.50B, while 2,500,000
            // shows as 2.50M.
            if (max > 1000000000)
                return "0,,,.00B";

            if (max > 1000000)
                return "0,,.00M";

            return "#,##0";
        }

        public static IEnumerable<TResult> Cast<TResult>(this CustomLabelsCollection source)
        {
            // An element that is not a TResult throws InvalidCastException only when enumeration
            // reaches it.
            foreach (TResult label in (System.Collections.IEnumerable)source)
                yield return label;
        }
    }
}
