// Stand-in for Aspose.Cells.Style: a cell's look, detached from the cell: Cell.GetStyle reads it, Cell.SetStyle and
// Range.ApplyStyle write it back as an NPOI cell style (one per distinct look in a workbook).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.CompilerServices;
using NPOI.HSSF.UserModel;
using NPOI.HSSF.Util;
using NPOI.SS.UserModel;
using NPOI.XSSF.UserModel;

namespace Aspose.Cells
{
    public class Style
    {
        static readonly ConditionalWeakTable<IWorkbook, Dictionary<string, object>> looks = new ConditionalWeakTable<IWorkbook, Dictionary<string, object>>();

        string custom = string.Empty;
        int number;

        public Style()
        {
            Borders = new BorderCollection();
            Font = new Font();
            VerticalAlignment = TextAlignmentType.Bottom;
        }

        /// <summary>A number format of its own, such as "####,00"; empty when a built-in format (Number) is used.</summary>
        public string Custom { get { return custom; } set { custom = value ?? string.Empty; } }

        /// <summary>The index of a built-in number format (14 is a date); setting it drops Custom.</summary>
        public int Number { get { return number; } set { number = value; custom = string.Empty; } }

        /// <summary>
        /// Name stays on this object only: ToCellStyle neither writes it nor puts it in the cache
        /// key, and From leaves it null, whereas Aspose reports and keeps the name of a cell's
        /// named style.
        /// </summary>
        public string Name { get; set; }
        public BorderCollection Borders { get; private set; }
        public Font Font { get; private set; }
        public bool ShrinkToFit { get; set; }
        public bool IsTextWrapped { get; set; }
        public BackgroundType Pattern { get; set; }
        public Color ForegroundColor { get; set; }
        public TextAlignmentType HorizontalAlignment { get; set; }
        public TextAlignmentType VerticalAlignment { get; set; }

        /// <summary>
        /// Aspose writes a named style's changes to the cells that use it; here a style is written to its
        /// cells when it is set, so nothing is left to write.
        /// </summary>
        public void Update()
        {
        }

        internal static Style From(ICellStyle cellStyle, IWorkbook book)
        {
            var style = new Style
            {
                Font = Font.From(cellStyle.GetFont(book), book),
                ShrinkToFit = cellStyle.ShrinkToFit,
                IsTextWrapped = cellStyle.WrapText,
                Pattern = (BackgroundType)(int)cellStyle.FillPattern,
                ForegroundColor = ToColor(cellStyle.FillForegroundColorColor, Color.Empty),
                HorizontalAlignment = Alignment(cellStyle.Alignment.ToString(), TextAlignmentType.General),
                VerticalAlignment = Alignment(cellStyle.VerticalAlignment.ToString(), TextAlignmentType.Bottom)
            };
            // Formats below 164 are Excel's built-in ones.
            if (cellStyle.DataFormat < 164) style.Number = cellStyle.DataFormat;
            else style.Custom = cellStyle.GetDataFormatString();
            style.Borders.Top = (CellBorderType)(int)cellStyle.BorderTop;
            style.Borders.Bottom = (CellBorderType)(int)cellStyle.BorderBottom;
            style.Borders.Left = (CellBorderType)(int)cellStyle.BorderLeft;
            style.Borders.Right = (CellBorderType)(int)cellStyle.BorderRight;
            style.Borders.DiagonalStyle = (CellBorderType)(int)cellStyle.BorderDiagonalLineStyle;
            return style;
        }

        /// <summary>The workbook's cell style of this look (one per distinct look).</summary>
        internal ICellStyle ToCellStyle(IWorkbook book)
        {
            string key = "style " + custom + "," + number + "," + Borders.Key + "," + ShrinkToFit + "," + IsTextWrapped + "," + (int)Pattern + ","
                         + ForegroundColor.ToArgb() + "," + HorizontalAlignment + "," + VerticalAlignment + "," + Font.Key;
            return Cached(book, key, () =>
            {
                ICellStyle cellStyle = book.CreateCellStyle();
                cellStyle.DataFormat = custom.Length > 0 ? book.CreateDataFormat().GetFormat(custom) : (short)number;
                cellStyle.BorderTop = (BorderStyle)(int)Borders.Top;
                cellStyle.BorderBottom = (BorderStyle)(int)Borders.Bottom;
                cellStyle.BorderLeft = (BorderStyle)(int)Borders.Left;
                cellStyle.BorderRight = (BorderStyle)(int)Borders.Right;
                cellStyle.BorderDiagonalLineStyle = (BorderStyle)(int)Borders.DiagonalStyle;
                cellStyle.ShrinkToFit = ShrinkToFit;
                cellStyle.WrapText = IsTextWrapped;
                cellStyle.FillPattern = (FillPattern)(int)Pattern;
                if (Pattern != BackgroundType.None)
                {
                    Color fill = ForegroundColor;
                    var xssf = cellStyle as XSSFCellStyle;
                    if (xssf != null) xssf.SetFillForegroundColor(new XSSFColor(new[] { fill.R, fill.G, fill.B }));
                    else cellStyle.FillForegroundColor = ((HSSFWorkbook)book).GetCustomPalette().FindSimilarColor(fill.R, fill.G, fill.B).Indexed;
                }
                NPOI.SS.UserModel.HorizontalAlignment horizontal;
                NPOI.SS.UserModel.VerticalAlignment vertical;
                cellStyle.Alignment = Enum.TryParse(HorizontalAlignment.ToString(), out horizontal) ? horizontal : NPOI.SS.UserModel.HorizontalAlignment.General;
                cellStyle.VerticalAlignment = Enum.TryParse(VerticalAlignment.ToString(), out vertical) ? vertical : NPOI.SS.UserModel.VerticalAlignment.Bottom;
                cellStyle.SetFont(Font.ToFont(book));
                return cellStyle;
            });
        }

        internal static T Cached<T>(IWorkbook book, string key, Func<T> create)
        {
            Dictionary<string, object> made = looks.GetOrCreateValue(book);
            object found;
            if (!made.TryGetValue(key, out found)) made[key] = found = create();
            return (T)found;
        }

        internal static Color ToColor(IColor color, Color none)
        {
            var extended = color as ExtendedColor;
            byte[] rgb = extended != null ? extended.RGB : color is HSSFColor ? ((HSSFColor)color).GetTriplet() : null;
            return rgb == null ? none : Color.FromArgb(rgb[0], rgb[1], rgb[2]);
        }

        static TextAlignmentType Alignment(string name, TextAlignmentType otherwise)
        {
            TextAlignmentType alignment;
            return Enum.TryParse(name, out alignment) ? alignment : otherwise;
        }
    }
}
