// Stand-in for Dundas Chart for Windows Forms: a chart area's axis; Maximum is NaN until set
// (the chart then scales to its largest value).
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Axis
    {
        public Color LineColor { get; set; } = Color.Black;
        public Grid MajorGrid { get; } = new Grid();
        public double Maximum { get; set; } = double.NaN;
        public LabelStyle LabelStyle { get; } = new LabelStyle();
    }
}
