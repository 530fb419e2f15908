// Stand-in for Dundas Chart for Windows Forms: a chart area's axis.
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Axis : AxisScale
    {
        public Color LineColor { get; set; } = Color.Black;
        public Grid MajorGrid { get; } = new Grid();
        public LabelStyle LabelStyle { get; } = new LabelStyle();
    }
}
