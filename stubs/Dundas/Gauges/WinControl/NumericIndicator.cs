// Stand-in for Dundas Gauge for Windows Forms: a number shown as digits.
using System;
using System.Drawing;
using System.Globalization;

namespace Dundas.Gauges.WinControl
{
    public class NumericIndicator : INamedElement
    {
        public string Name { get; set; }
        public double Value { get; set; }
        public int Decimals { get; set; } = 2;
        public int Digits { get; set; } = 6;
        public bool ShowDecimalPoint { get; set; }
        public bool ShowLeadingZeros { get; set; }
        public NumericIndicatorStyle Style { get; set; }
        public NumericIndicatorStyle IndicatorStyle { get; set; }
        public string Parent { get; set; }
        public Color BackColor { get; set; } = Color.DimGray;
        public GradientType BackGradientType { get; set; }
        public Color BorderColor { get; set; }
        public int BorderWidth { get; set; }
        public Color DecimalColor { get; set; } = Color.White;
        public Color DigitColor { get; set; } = Color.White;
        public Color LedDimColor { get; set; }
        public GaugeLocation Location { get; } = new GaugeLocation();
        public GaugeSize Size { get; } = new GaugeSize();

        /// <summary>
        /// The value as shown: rounded to Decimals, padded with zeros to Digits when asked.
        /// </summary>
        internal string Text
        {
            get
            {
                string s = Math.Round(Value, Math.Max(0, Decimals)).ToString("F" + Math.Max(0, Decimals), CultureInfo.CurrentCulture);
                return ShowLeadingZeros ? s.PadLeft(Digits, '0') : s;
            }
        }

        internal void Paint(Graphics g, Size container)
        {
            var r = new RectangleF(container.Width * Location.X / 100, container.Height * Location.Y / 100,
                container.Width * Size.Width / 100, container.Height * Size.Height / 100);
            if (BackColor.A > 0)
                using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
            // The digits are drawn as plain monospace text; Style, IndicatorStyle, DecimalColor
            // and LedDimColor are ignored in this stub, unlike Dundas Gauge, which draws the
            // digits in the chosen indicator style.
            using (var f = new Font(FontFamily.GenericMonospace, Math.Max(6, r.Height * 0.5f), GraphicsUnit.Pixel))
            using (var b = new SolidBrush(DigitColor))
                g.DrawString(Text, f, b, r, new StringFormat { Alignment = StringAlignment.Far, LineAlignment = StringAlignment.Center });
        }
    }
}
