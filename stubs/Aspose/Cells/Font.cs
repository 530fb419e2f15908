// Stand-in for Aspose.Cells.Font: the font of a style or of a comment's text.
using System;
using System.Drawing;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Aspose.Cells
{
    /// <summary>
    /// Aspose.Cells lets callers read and set Name, but this stub keeps the name private, so a new
    /// font stays Arial and only fonts read from a workbook carry another name.
    /// </summary>
    public class Font
    {
        bool isBold, isItalic;
        Color color = Color.Black;
        FontUnderlineType underline;
        int size = 10;
        string name = "Arial";

        /// <summary>Called after each change (a comment writes its text again in the changed font).</summary>
        internal Action Changed;

        public bool IsBold { get { return isBold; } set { isBold = value; OnChanged(); } }

        public bool IsItalic { get { return isItalic; } set { isItalic = value; OnChanged(); } }

        public Color Color { get { return color; } set { color = value; OnChanged(); } }

        public FontUnderlineType Underline { get { return underline; } set { underline = value; OnChanged(); } }

        public int Size { get { return size; } set { size = value; OnChanged(); } }

        void OnChanged()
        {
            if (Changed != null) Changed();
        }

        internal string Key { get { return name + "," + size + "," + isBold + "," + isItalic + "," + (int)underline + "," + color.ToArgb(); } }

        internal static Font From(IFont font, IWorkbook book)
        {
            var xssf = font as XSSFFont;
            IColor fontColor = xssf != null ? (IColor)xssf.GetXSSFColor() : ((HSSFFont)font).GetHSSFColor((HSSFWorkbook)book);
            return new Font
            {
                name = font.FontName, size = (int)font.FontHeightInPoints, isBold = font.IsBold, isItalic = font.IsItalic,
                underline = (FontUnderlineType)(int)font.Underline, color = Style.ToColor(fontColor, Color.Black)
            };
        }

        /// <summary>The workbook's font of this look (one per distinct look).</summary>
        internal IFont ToFont(IWorkbook book)
        {
            return Style.Cached(book, "font " + Key, () =>
            {
                IFont font = book.CreateFont();
                font.FontName = name;
                font.FontHeightInPoints = size;
                font.IsBold = isBold;
                font.IsItalic = isItalic;
                font.Underline = (NPOI.SS.UserModel.FontUnderlineType)(int)underline;
                var xssf = font as XSSFFont;
                if (xssf != null) xssf.SetColor(new XSSFColor(new[] { color.R, color.G, color.B }));
                else font.Color = ((HSSFWorkbook)book).GetCustomPalette().FindSimilarColor(color.R, color.G, color.B).Indexed;
                return font;
            });
        }
    }
}
