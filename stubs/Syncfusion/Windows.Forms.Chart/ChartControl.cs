// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Chart): ChartControl, a column chart drawn by the control itself.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Chart
{
    /// <summary>
    /// Draws its series as columns side by side for each category (in the order the categories
    /// first appear), with a value axis from 0, the title above and a legend below.
    /// </summary>
    public class ChartControl : Control
    {
        private static readonly Color[] palette = { Color.SteelBlue, Color.DarkOrange, Color.SeaGreen, Color.Firebrick };

        public ChartControl()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = Color.White;
        }

        public List<ChartSeries> Series { get; } = new List<ChartSeries>();

        public string Title { get; set; }

        /// <summary>
        /// Every series is drawn as columns whatever its Type, and the value axis always starts at
        /// 0. Syncfusion's ChartControl draws each series by its own type.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            Rectangle area = new Rectangle(50, 30, Math.Max(10, Width - 70), Math.Max(10, Height - 80));
            if (!string.IsNullOrEmpty(Title)) g.DrawString(Title, Font, Brushes.Black, area.Left, 8);
            List<string> categories = Series.SelectMany(s => s.Points).Select(p => p.Category).Distinct().ToList();
            double max = Math.Max(1, Series.SelectMany(s => s.Points).Select(p => p.Y).DefaultIfEmpty(0).Max());
            g.DrawLine(Pens.Black, area.Left, area.Bottom, area.Right, area.Bottom);
            g.DrawLine(Pens.Black, area.Left, area.Top, area.Left, area.Bottom);
            g.DrawString(max.ToString("N0"), Font, Brushes.Black, 2, area.Top);
            if (categories.Count == 0 || Series.Count == 0) return;
            float slot = area.Width / (float)categories.Count, bar = slot * 0.8f / Series.Count;
            for (int c = 0; c < categories.Count; c++)
            {
                g.DrawString(categories[c], Font, Brushes.Black, area.Left + c * slot, area.Bottom + 2);
                for (int s = 0; s < Series.Count; s++)
                {
                    ChartPoint point = Series[s].Points.FirstOrDefault(p => p.Category == categories[c]);
                    if (point == null) continue;
                    // A negative Y gets zero height here. Syncfusion's chart draws it below the
                    // axis instead.
                    float height = (float)(Math.Max(0, point.Y) / max * area.Height);
                    using (Brush brush = new SolidBrush(palette[s % palette.Length]))
                    {
                        g.FillRectangle(brush, area.Left + c * slot + slot * 0.1f + s * bar, area.Bottom - height, bar, height);
                    }
                }
            }
            for (int s = 0; s < Series.Count; s++)
            {
                using (Brush brush = new SolidBrush(palette[s % palette.Length]))
                {
                    g.FillRectangle(brush, area.Left + s * 120, Height - 22, 12, 12);
                }
                g.DrawString(Series[s].Name, Font, Brushes.Black, area.Left + s * 120 + 16, Height - 24);
            }
        }
    }
}
