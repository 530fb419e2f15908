// Stand-in for Dundas Gauge for Windows Forms: a dial whose scale runs clockwise over 270 degrees
// from the lower left; an interactive knob turns to the angle of a left-button drag.
using System;
using System.Drawing;
using System.Linq;

namespace Dundas.Gauges.WinControl
{
    public class CircularGauge : GaugeBase
    {
        const double StartAngle = 135, Sweep = 270;

        public NamedCollection<Knob> Knobs { get; } = new NamedCollection<Knob>();
        public NamedCollection<CircularScale> Scales { get; } = new NamedCollection<CircularScale>();

        static RectangleF Dial(RectangleF r)
        {
            float d = Math.Min(r.Width, r.Height) * 0.9f;
            return new RectangleF(r.X + (r.Width - d) / 2, r.Y + (r.Height - d) / 2, d, d);
        }

        internal override void Paint(Graphics g, RectangleF r)
        {
            RectangleF dial = Dial(r);
            using (var b = new SolidBrush(BackFrame.BackColor.A > 0 ? BackFrame.BackColor : Color.Gainsboro)) g.FillEllipse(b, dial);
            // The 270-degree arc from 135 degrees is fixed in this stub, whereas in Dundas Gauge
            // the circular scale sets its own start and sweep angles.
            g.DrawArc(Pens.Black, dial, (float)StartAngle, (float)Sweep);
            foreach (CircularScale scale in Scales)
                foreach (Knob knob in Knobs)
                {
                    double a = (StartAngle + Sweep * scale.Fraction(knob.Value)) * Math.PI / 180;
                    var c = new PointF(dial.X + dial.Width / 2, dial.Y + dial.Height / 2);
                    using (var pen = new Pen(Color.Black, 3))
                        g.DrawLine(pen, c, new PointF(c.X + (float)(Math.Cos(a) * dial.Width / 2), c.Y + (float)(Math.Sin(a) * dial.Height / 2)));
                }
        }

        internal override void Drag(PointF p, RectangleF r)
        {
            CircularScale scale = Scales.FirstOrDefault();
            if (scale == null) return;
            RectangleF dial = Dial(r);
            double a = Math.Atan2(p.Y - (dial.Y + dial.Height / 2), p.X - (dial.X + dial.Width / 2)) * 180 / Math.PI;
            double along = ((a - StartAngle) % 360 + 360) % 360;
            if (along > Sweep) along = along - Sweep < (360 - Sweep) / 2 ? Sweep : 0;
            foreach (Knob knob in Knobs.Where(k => k.Interactive)) knob.Drag(scale.ValueAt(along / Sweep));
        }
    }
}
