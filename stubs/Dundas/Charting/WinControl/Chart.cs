// Stand-in for Dundas Chart for Windows Forms. Mono's System.Windows.Forms.DataVisualization throws
// NotImplementedException as soon as an area or series is added, so this control draws its series
// itself, plainly: slices for pie and doughnut series, columns scaled to the first area's
// AxisY.Maximum (or the largest value) for the others, and a legend line at the bottom.
using System;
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
        public NamedCollection<Series> Series { get; } = new NamedCollection<Series>();
        public ChartColorPalette Palette { get; set; }
        public Color[] PaletteCustomColors { get; set; } = new Color[0];
        public Color BorderLineColor { get; set; }
        public BorderSkin BorderSkin { get; } = new BorderSkin();
        public PrintingManager Printing { get; }

        public void BeginInit() { }

        public void EndInit() { }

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
            var area = new Rectangle(r.X + 4, r.Y + 4, Math.Max(1, r.Width - 8), Math.Max(1, r.Height - 8 - legend));
            var columns = Series.Where(s => s.ChartType != "Pie" && s.ChartType != "Doughnut").ToList();
            double max = ChartAreas.Count > 0 ? ChartAreas[0].AxisY.Maximum : double.NaN;
            if (double.IsNaN(max) || max <= 0)
                max = columns.SelectMany(s => s.Points).Where(p => !p.Empty).Select(p => p.YValues[0]).DefaultIfEmpty(0).Max();
            int column = 0, columnCount = columns.Sum(s => s.Points.Count);
            foreach (Series series in Series)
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
    }
}
