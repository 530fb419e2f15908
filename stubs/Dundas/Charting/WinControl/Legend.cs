// Stand-in for Dundas Chart for Windows Forms: the legend, drawn as one line of labels at the bottom.
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class Legend : INamedElement
    {
        public string Name { get; set; }
        public StringAlignment Alignment { get; set; }
        public Color BackColor { get; set; }
        public Color BorderColor { get; set; }
        public LegendDocking Docking { get; set; }
        public bool EquallySpacedItems { get; set; }
        public float MaxAutoSize { get; set; }
        public Color FontColor { get; set; } = Color.Black;
        public Color ShadowColor { get; set; }
        public int ShadowOffset { get; set; }
    }
}
