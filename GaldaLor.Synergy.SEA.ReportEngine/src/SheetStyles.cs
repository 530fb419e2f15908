/*
 * Extension methods on an Aspose.Cells Worksheet that change the sheet in place. Each one takes a
 * style, either from the target cell or from A1 as a template, edits it, and applies it to a cell
 * or to a range given in A1 notation. A StyleFlag decides which parts of the style reach the
 * range.
 */
using Aspose.Cells;
using System;
using System.Drawing;

namespace GaldaLor.Synergy.SEA.ReportEngine
{
    public static class SheetStyles
    {      
        /// <summary>
        /// Reads the cell's current style, replaces only its custom number format and writes it
        /// back, so the font, fill and borders stay as they were.
        /// </summary>
        public static void SetNumberStyleWithThousandSeparator(this Worksheet sheet, string cell)
        {

            Style summaryNumStyle = sheet.Cells[cell].GetStyle();
            summaryNumStyle.Custom = "####,00";
            sheet.Cells[cell].SetStyle(summaryNumStyle);
        }
      
        /// <summary>
        /// Starts from A1's style, but the flag copies only borders. The cells from start to last
        /// keep their own fonts, fills and formats and only gain thin borders on every edge, with
        /// no diagonal lines.
        /// </summary>
        public static void SetBorderStyle(this Worksheet sheet, string start, string last)
        {
              Style style = null;
              style = sheet.Cells["A1"].GetStyle();
              style.Number = 14;
              style.Name = "GaldaLorBorder";
              style.Borders.SetStyle(CellBorderType.Thin);
              style.Borders.DiagonalStyle = CellBorderType.None;
              style.ShrinkToFit = true;
              Cells borderCells = sheet.Cells;
              Range borderRange = borderCells.CreateRange(start, last);
              StyleFlag borderFlag = new StyleFlag();
              borderFlag.Borders = true;
              borderRange.ApplyStyle(style, borderFlag);
                  style.Update(); 
        }

        /// <summary>
        /// Besides styling the range, it always sizes the first two rows and columns of the whole
        /// sheet: row 0 gets height 12.75, column 0 width 2, row 1 the given hight and column 1
        /// width 12.14. It also hides gridlines.
        /// </summary>
        public static void SetHeaderRowStyle(this Worksheet sheet, string start, string last, double hight)
        {
            Style style = null;
            Cells cells = sheet.Cells;
            Range rowrng = cells.CreateRange(start, last);

                    style = sheet.Cells["A1"].GetStyle();
                    sheet.Cells.SetRowHeight(0, 12.75);
                    sheet.Cells.SetColumnWidth(0, 2);
                    sheet.Cells.SetRowHeight(1, hight);
                    sheet.Cells.SetColumnWidth(1, 12.14);
                    sheet.IsGridlinesVisible = false;
                    style.Number = 14;
                    style.Borders.SetStyle(CellBorderType.Thin);
                    style.Borders.DiagonalStyle = CellBorderType.None;
                    style.Font.IsBold = true;
                    style.Pattern = BackgroundType.Gray12;
                    style.ForegroundColor = System.Drawing.Color.FromArgb(153, 204, 255);
                    // This overrides the Gray12 set two lines above, so the fill is solid with the
                    // colour 153, 204, 255.
                    style.Pattern = BackgroundType.Solid;
                    style.IsTextWrapped = true;
                    style.VerticalAlignment = TextAlignmentType.Bottom;
                    style.HorizontalAlignment = TextAlignmentType.General;
                    style.ShrinkToFit = true;
                    style.Name = "GaldaLorHeader";

                    // Because All is set, every attribute of the style replaces the cells'
                    // existing formatting, including number format and alignment.
                    StyleFlag flag = new StyleFlag();
                    flag.All = true;

                    rowrng.ApplyStyle(style, flag);
                    style.Update();
        }

        public static void FillNotes(this Worksheet sheet, string colName, int line, int col, int beginNote, int endNote)
        {
            string text = "Please refer to notes (" + beginNote.ToString() + ") - (" + endNote.ToString() + ") on the Notes tab";
            sheet.Cells.Merge(line - 1, col - 1, 1, col + 3);
            sheet.Cells[colName + line].PutValue(text);
            var temp = sheet.Cells[colName + line].GetStyle();
            temp.Font.IsItalic = true;
            temp.Font.IsBold = true;
            temp.Font.Color = Color.Black;
            temp.Font.Underline = FontUnderlineType.Accounting;
            sheet.Cells[colName + line].SetStyle(temp);
        }
        public static void AddComments(this Worksheet sheet, string cell, string comment)
        {
            // Add returns the index of the new comment, which is then used to fetch it and set its
            // text and an 8-point bold font.
            int commentIndex = sheet.Comments.Add(cell);
            Comment addedComment = sheet.Comments[commentIndex];
            addedComment.Note = comment;
            addedComment.Font.Size = 8;
            addedComment.Font.IsBold = true; 
        }
    }
}
