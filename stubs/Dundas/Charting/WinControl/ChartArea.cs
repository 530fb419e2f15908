// Stand-in for Dundas Chart for Windows Forms (Dundas.Charting.WinControl).
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class ChartArea : INamedElement
    {
        public string Name { get; set; }
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
        public Axis AxisX2 { get; } = new Axis();
        public Axis AxisY2 { get; } = new Axis();
        public Area3DStyle Area3DStyle { get; } = new Area3DStyle();
        public Color BackColor { get; set; }
        public Color BorderColor { get; set; }
        public ChartDashStyle BorderStyle { get; set; }

        /// <summary>Works the axes out again; here they are worked out each time the chart is drawn.</summary>
        public void ReCalc()
        {
        }
    }
}
