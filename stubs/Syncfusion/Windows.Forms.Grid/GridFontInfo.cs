// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the font of a style.
using System.Drawing;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridFontInfo
    {
        public GridFontInfo()
        {
        }

        public GridFontInfo(Font font)
        {
            Font = font;
            // Only Bold is taken from font in this stub, unlike Syncfusion, whose constructor also
            // copies the face name, size, italic, underline and strikeout.
            Bold = font.Bold;
        }

        public Font Font { get; }
        public bool Bold { get; set; }
        public bool Italic { get; set; }
        public bool Underline { get; set; }
        public bool Strikeout { get; set; }
        public string Facename { get; set; }
        public float Size { get; set; }
    }
}
