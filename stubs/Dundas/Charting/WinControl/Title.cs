// Stand-in for Dundas Chart for Windows Forms: a title drawn across the top of the chart.
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Title : INamedElement
    {
        public string Name { get; set; }
        public string Text { get; set; } = "";
        public ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public Color Color { get; set; } = Color.Black;
        public Font Font { get; set; }
    }
}
