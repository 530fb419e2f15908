// Stand-in for Dundas Gauge for Windows Forms: the look of a scale's tick marks.
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public class TickMark
    {
        public int BorderWidth { get; set; }
        public Color FillColor { get; set; } = Color.Black;
        public float Width { get; set; } = 1;
    }
}
