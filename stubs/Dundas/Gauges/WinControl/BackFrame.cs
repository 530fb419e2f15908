// Stand-in for Dundas Gauge for Windows Forms: the frame drawn behind a container or gauge.
using System.Drawing;

namespace Dundas.Gauges.WinControl
{
    public class BackFrame
    {
        public Color BackColor { get; set; } = Color.Empty;
        public Color BackGradientEndColor { get; set; }
        public GradientType BackGradientType { get; set; }
        public Color BorderColor { get; set; }
        public int BorderWidth { get; set; }
        public Color FrameColor { get; set; } = Color.DimGray;
        public Color FrameGradientEndColor { get; set; }
        public GradientType FrameGradientType { get; set; }
        public BackFrameShape FrameShape { get; set; }
        public BackFrameStyle FrameStyle { get; set; }
        public float FrameWidth { get; set; }
    }
}
