// Stand-in for Dundas Gauge for Windows Forms: a straight scale with pointers along it, drawn across
// the longer side of its area; an interactive pointer follows a left-button drag.
using System.Drawing;
using System.Linq;

namespace Dundas.Gauges.WinControl
{
    public class LinearGauge : GaugeBase
    {
        public GaugeOrientation Orientation { get; set; }
        public NamedCollection<LinearPointer> Pointers { get; } = new NamedCollection<LinearPointer>();
        public NamedCollection<LinearScale> Scales { get; } = new NamedCollection<LinearScale>();

        bool Vertical(RectangleF r)
        {
            return Orientation == GaugeOrientation.Vertical || (Orientation == GaugeOrientation.Auto && r.Height > r.Width);
        }

        /// <summary>
        /// The scale line from its Minimum end to its Maximum end (bottom to top when vertical).
        /// </summary>
        void Line(RectangleF r, out PointF from, out PointF to)
        {
            r.Inflate(-r.Width / 10, -r.Height / 10);
            if (Vertical(r)) { from = new PointF(r.X + r.Width / 2, r.Bottom); to = new PointF(from.X, r.Top); }
            else { from = new PointF(r.Left, r.Y + r.Height / 2); to = new PointF(r.Right, from.Y); }
        }

        internal override void Paint(Graphics g, RectangleF r)
        {
            if (BackFrame.BackColor.A > 0)
                using (var b = new SolidBrush(BackFrame.BackColor)) g.FillRectangle(b, r);
            Line(r, out PointF from, out PointF to);
            foreach (LinearScale scale in Scales)
            {
                // Only the scale line is drawn; the scale's MajorTickMark and MinorTickMark are
                // ignored in this stub, unlike Dundas Gauge, which draws tick marks along the
                // scale.
                using (var pen = new Pen(scale.FillColor, System.Math.Max(1, scale.Width))) g.DrawLine(pen, from, to);
                foreach (LinearPointer pointer in Pointers)
                {
                    float f = (float)scale.Fraction(pointer.Value);
                    var at = new PointF(from.X + (to.X - from.X) * f, from.Y + (to.Y - from.Y) * f);
                    using (var b = new SolidBrush(pointer.FillColor))
                        g.FillPolygon(b, new[] { at, new PointF(at.X - 6, at.Y + 10), new PointF(at.X + 6, at.Y + 10) });
                }
            }
        }

        internal override void Drag(PointF p, RectangleF r)
        {
            LinearScale scale = Scales.FirstOrDefault();
            if (scale == null) return;
            Line(r, out PointF from, out PointF to);
            double f = Vertical(r) ? (from.Y - p.Y) / (from.Y - to.Y) : (p.X - from.X) / (to.X - from.X);
            foreach (LinearPointer pointer in Pointers.Where(i => i.Interactive)) pointer.Drag(scale.ValueAt(f));
        }
    }
}
