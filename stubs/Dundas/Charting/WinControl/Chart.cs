// Stand-in for Dundas Chart for Windows Forms. Mono's System.Windows.Forms.DataVisualization throws
// NotImplementedException as soon as an area or series is added, so this control draws its series
// itself, plainly: the titles at the top, then each chart area side by side with its series: slices for
// pie and doughnut series, stacked columns or 100% bars for stacked series (one stack for each
// "StackedGroupName" at each point), columns scaled to the area's AxisY.Maximum (or the largest value)
// for the others, a table of the values under an area given a data table, and a legend line at the bottom.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Dundas.Charting.WinControl
{
    public class Chart : Control, ISupportInitialize
    {
        static readonly Color[] DefaultColors = { Color.SteelBlue, Color.Orange, Color.SeaGreen, Color.IndianRed, Color.MediumPurple, Color.Goldenrod, Color.Teal };

        public Chart()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true);
            Printing = new PrintingManager(this);
        }

        public NamedCollection<ChartArea> ChartAreas { get; } = new NamedCollection<ChartArea>();
        public NamedCollection<Legend> Legends { get; } = new NamedCollection<Legend>();
        public SeriesCollection Series { get; } = new SeriesCollection();
        public ChartColorPalette Palette { get; set; }
        public Color[] PaletteCustomColors { get; set; } = new Color[0];
        public Color BorderLineColor { get; set; }
        public BorderSkin BorderSkin { get; } = new BorderSkin();
        public PrintingManager Printing { get; }
        public NamedCollection<Title> Titles { get; } = new NamedCollection<Title>();

        /// <summary>The chart areas that show a table of their values (ChartDataTableHelper).</summary>
        internal HashSet<string> DataTableAreas { get; } = new HashSet<string>();

        public void BeginInit() { }

        public void EndInit() { }

        Color ColorOf(Series series, int i)
        {
            return series.Color.IsEmpty ? ColorOf(i) : series.Color;
        }

        Color ColorOf(int i)
        {
            Color[] colors = Palette == ChartColorPalette.Custom && PaletteCustomColors.Length > 0 ? PaletteCustomColors : DefaultColors;
            return colors[i % colors.Length];
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Draw(e.Graphics, ClientRectangle);
        }

        /// <summary>
        /// Draws the series into r (the control, or a printed page).
        /// </summary>
        internal void Draw(Graphics g, Rectangle r)
        {
            var labels = new System.Collections.Generic.List<Tuple<string, Color>>();
            int legend = Legends.Count > 0 ? Font.Height + 4 : 0;
            foreach (Title title in Titles)
            {
                var font = title.Font ?? Font;
                var format = new StringFormat { Alignment = title.Alignment == ContentAlignment.MiddleLeft ? StringAlignment.Near : StringAlignment.Center };
                using (var b = new SolidBrush(title.Color))
                    g.DrawString(title.Text, font, b, new RectangleF(r.X + 4, r.Y + 2, r.Width - 8, font.Height + 2), format);
                r = new Rectangle(r.X, r.Y + font.Height + 4, r.Width, Math.Max(1, r.Height - font.Height - 4));
            }
            var areas = Series.Select(s => s.ChartArea).Distinct().ToList();
            for (int i = 0; i < areas.Count; i++)
            {
                int width = (r.Width - 8) / areas.Count;
                var area = new Rectangle(r.X + 4 + i * width, r.Y + 4, Math.Max(1, width), Math.Max(1, r.Height - 8 - legend));
                var series = Series.Where(s => s.ChartArea == areas[i]).ToList();
                if (DataTableAreas.Contains(areas[i]))
                    area = DrawDataTable(g, area, series);
                DrawArea(g, area, ChartAreas.FirstOrDefault(a => a.Name == areas[i]), series, labels);
            }
            if (legend == 0) return;
            float x = r.X + 4;
            using (var text = new SolidBrush(Legends[0].FontColor))
                foreach (var label in labels)
                {
                    using (var b = new SolidBrush(label.Item2)) g.FillRectangle(b, x, r.Bottom - legend + 2, 8, 8);
                    g.DrawString(label.Item1, Font, text, x + 10, r.Bottom - legend);
                    x += 14 + g.MeasureString(label.Item1, Font).Width;
                }
        }

        /// <summary>Draws the series' values as a table at the bottom of area; returns the area left above it.</summary>
        Rectangle DrawDataTable(Graphics g, Rectangle area, List<Series> series)
        {
            int rows = series.Count, columns = series.Select(s => s.Points.Count).DefaultIfEmpty(0).Max(), height = (rows + 1) * (Font.Height + 2);
            if (columns == 0 || height > area.Height / 2) return area;
            float cell = (float)area.Width / (columns + 1), top = area.Bottom - height;
            for (int c = 0; c < columns; c++)
                g.DrawString(series.Select(s => c < s.Points.Count ? s.Points[c].AxisLabel : "").FirstOrDefault(l => l != "") ?? "", Font, Brushes.Black, area.X + (c + 1) * cell, top);
            for (int row = 0; row < rows; row++)
            {
                float y = top + (row + 1) * (Font.Height + 2);
                g.DrawString(series[row].Name, Font, Brushes.Black, new RectangleF(area.X, y, cell, Font.Height));
                for (int c = 0; c < series[row].Points.Count; c++)
                    g.DrawString(series[row].Points[c].YValues[0].ToString("#,##0.##"), Font, Brushes.Black, area.X + (c + 1) * cell, y);
            }
            return new Rectangle(area.X, area.Y, area.Width, Math.Max(1, area.Height - height - 4));
        }

        void DrawArea(Graphics g, Rectangle area, ChartArea chartArea, List<Series> areaSeries, List<Tuple<string, Color>> labels)
        {
            var stacked = areaSeries.Where(s => s.ChartType.StartsWith("Stacked")).ToList();
            if (stacked.Count > 0)
                DrawStacked(g, area, chartArea, stacked, labels);
            var columns = areaSeries.Where(s => s.ChartType != "Pie" && s.ChartType != "Doughnut" && !stacked.Contains(s)).ToList();
            double max = chartArea != null ? chartArea.AxisY.Maximum : double.NaN;
            if (double.IsNaN(max) || max <= 0)
                max = columns.SelectMany(s => s.Points).Where(p => !p.Empty).Select(p => p.YValues[0]).DefaultIfEmpty(0).Max();
            // Plain columns get no axis line, grid or value labels here, so the axis' LineColor,
            // MajorGrid and LabelStyle do nothing. Each point takes the next palette colour by its
            // running column number and adds its own legend entry. Dundas Chart draws the axes and
            // grid and gives a column series one colour and one legend entry.
            int column = 0, columnCount = columns.Sum(s => s.Points.Count);
            foreach (Series series in areaSeries.Except(stacked))
            {
                if (columns.Contains(series))
                {
                    foreach (DataPoint p in series.Points)
                    {
                        Color c = ColorOf(column);
                        float w = (float)area.Width / Math.Max(1, columnCount), h = max > 0 && !p.Empty ? (float)(area.Height * Math.Max(0, Math.Min(1, p.YValues[0] / max))) : 0;
                        using (var b = new SolidBrush(c)) g.FillRectangle(b, area.X + column * w + w / 8, area.Bottom - h, w * 3 / 4, h);
                        labels.Add(Tuple.Create(series.Name, c));
                        column++;
                    }
                    continue;
                }
                double total = series.Points.Where(p => !p.Empty).Sum(p => Math.Max(0, p.YValues[0]));
                int d = Math.Min(area.Width, area.Height);
                var pie = new Rectangle(area.X + (area.Width - d) / 2, area.Y + (area.Height - d) / 2, d, d);
                float start = -90;
                for (int i = 0; i < series.Points.Count; i++)
                {
                    DataPoint p = series.Points[i];
                    if (p.Empty) continue;
                    float sweep = total > 0 ? (float)(360 * Math.Max(0, p.YValues[0]) / total) : 0;
                    using (var b = new SolidBrush(ColorOf(i))) g.FillPie(b, pie, start, sweep);
                    start += sweep;
                    if (p.ShowInLegend) labels.Add(Tuple.Create(p.AxisLabel, ColorOf(i)));
                }
                if (series.ChartType == "Doughnut")
                    using (var b = new SolidBrush(BackColor.A > 0 ? BackColor : SystemColors.Control))
                        g.FillEllipse(b, pie.X + d / 4, pie.Y + d / 4, d / 2, d / 2);
            }
        }

        /// <summary>
        /// One stack a group at each point: columns up from the bottom (StackedColumn, scaled to the largest
        /// stack) or bars across (StackedBar100, each bar its stack's share of 100%), the point's axis label
        /// under or beside each.
        /// </summary>
        void DrawStacked(Graphics g, Rectangle area, ChartArea chartArea, List<Series> stacked, List<Tuple<string, Color>> labels)
        {
            bool bars = stacked[0].ChartType == "StackedBar100";
            var groups = stacked.GroupBy(s => s["StackedGroupName"] ?? "").ToList();
            int points = stacked.Max(s => s.Points.Count), slots = Math.Max(1, points * groups.Count);
            Func<Series, int, double> value = (s, i) => i < s.Points.Count && !s.Points[i].Empty ? Math.Max(0, s.Points[i].YValues[0]) : 0;
            // Stacked columns are scaled to the largest stack found here, so an AxisY.Maximum set
            // on the area has no effect on them. Only plain columns use it, above. Dundas Chart
            // scales stacked series to the axis range like any other series.
            double max = groups.SelectMany(gr => Enumerable.Range(0, points).Select(i => gr.Sum(s => value(s, i)))).DefaultIfEmpty(0).Max();
            var format = chartArea?.AxisY.LabelStyle.Format;
            int labelSize = Font.Height + 2;
            var plot = bars ? new Rectangle(area.X + area.Width / 5, area.Y, area.Width - area.Width / 5, area.Height)
                            : new Rectangle(area.X, area.Y + labelSize, area.Width, area.Height - 2 * labelSize);
            if (!bars && max > 0)
                g.DrawString(max.ToString(string.IsNullOrEmpty(format) ? "#,##0" : format), Font, Brushes.Black, area.X, area.Y);
            for (int i = 0; i < points; i++)
            {
                string axisLabel = stacked.Select(s => i < s.Points.Count ? s.Points[i].AxisLabel : "").FirstOrDefault(l => l != "") ?? "";
                for (int gi = 0; gi < groups.Count; gi++)
                {
                    int slot = i * groups.Count + gi;
                    double total = groups[gi].Sum(s => value(s, i)), offset = 0;
                    float along = (bars ? plot.Height : plot.Width) / (float)slots, thick = along * 3 / 4;
                    foreach (var series in groups[gi])
                    {
                        double share = bars ? (total > 0 ? value(series, i) / total : 0) : (max > 0 ? value(series, i) / max : 0);
                        using (var b = new SolidBrush(ColorOf(series, stacked.IndexOf(series))))
                        {
                            if (bars)
                                g.FillRectangle(b, plot.X + (float)(offset * plot.Width), plot.Y + slot * along + along / 8, (float)(share * plot.Width), thick);
                            else
                                g.FillRectangle(b, plot.X + slot * along + along / 8, plot.Bottom - (float)((offset + share) * plot.Height), thick, (float)(share * plot.Height));
                        }
                        offset += share;
                    }
                    if (gi == 0)
                    {
                        if (bars)
                            g.DrawString(axisLabel, Font, Brushes.Black, new RectangleF(area.X, plot.Y + slot * along, area.Width / 5, along * groups.Count));
                        else
                            g.DrawString(axisLabel, Font, Brushes.Black, plot.X + slot * along, plot.Bottom + 2);
                    }
                }
            }
            foreach (var series in stacked)
                labels.Add(Tuple.Create(series.Name, ColorOf(series, stacked.IndexOf(series))));
        }
    }
}
