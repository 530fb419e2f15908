// Stand-in for Dundas Chart for Windows Forms: an axis' grid lines.
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Grid
    {
        public bool Enabled { get; set; } = true;
        public Color LineColor { get; set; } = Color.Black;
        public ChartDashStyle LineStyle { get; set; } = ChartDashStyle.Solid;
    }
}
