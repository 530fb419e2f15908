// Stand-in for Dundas Gauge for Windows Forms: a gauge scale, the range its pointers move in.
using System;
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public abstract class ScaleBase : INamedElement
    {
        public string Name { get; set; }
        public double Minimum { get; set; }
        public double Maximum { get; set; } = 100;
        public double Interval { get; set; } = double.NaN;
        public int BorderWidth { get; set; }
        public Color FillColor { get; set; } = Color.Black;
        public Color FillGradientEndColor { get; set; }
        public float Width { get; set; } = 1;
        public TickMark MajorTickMark { get; } = new TickMark();
        public TickMark MinorTickMark { get; } = new TickMark();

        /// <summary>
        /// Position of value along the scale, 0 at Minimum and 1 at Maximum, held to that range.
        /// </summary>
        internal double Fraction(double value)
        {
            return Maximum > Minimum ? Math.Max(0, Math.Min(1, (value - Minimum) / (Maximum - Minimum))) : 0;
        }

        /// <summary>
        /// The scale value at fraction f of its length.
        /// </summary>
        internal double ValueAt(double f)
        {
            return Minimum + Math.Max(0, Math.Min(1, f)) * (Maximum - Minimum);
        }
    }
}
