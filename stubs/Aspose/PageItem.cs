// Stand-in for Aspose (Words and Slides rendering): one thing drawn on a Page: a line of text, a picture
// (PNG/JPEG/BMP bytes) or a frame, at Bounds in points.
using System.Drawing;

namespace Aspose
{
    internal class PageItem
    {
        public RectangleF Bounds { get; set; }
        public string Text { get; set; }
        public float FontSize { get; set; }
        public bool Bold { get; set; }
        public byte[] Picture { get; set; }
        public bool Frame { get; set; }
    }
}
