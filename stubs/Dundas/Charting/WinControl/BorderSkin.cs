// Stand-in for Dundas Chart for Windows Forms: the frame around a chart (not drawn here).
using System.Drawing;

namespace Dundas.Charting.WinControl
{
    public class BorderSkin
    {
        public Color FrameBackColor { get; set; }
        public Color FrameBackGradientEndColor { get; set; }
        public Color PageColor { get; set; }
    }
}
