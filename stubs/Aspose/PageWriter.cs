// Stand-in for Aspose (Words and Slides rendering): lays text out in lines, and draws laid-out pages to a
// PDF file (PDFsharp) or onto a Graphics in points (GDI+, for printing and previews).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Text.RegularExpressions;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace Aspose
{
    internal static class PageWriter
    {
        /// <summary>
        /// Every piece of text is set in this one family, bold or regular, whatever fonts the
        /// document names, whereas Aspose renders each run in its own font.
        /// </summary>
        private const string FontFamily = "Arial";
        private static readonly Graphics measure = Graphics.FromImage(new Bitmap(1, 1));

        static PageWriter()
        {
            if (GlobalFontSettings.FontResolver == null)
                GlobalFontSettings.FontResolver = new FontResolver();
        }

        public static SizeF Measure(string text, float size, bool bold)
        {
            using (var font = new Font(FontFamily, size, bold ? FontStyle.Bold : FontStyle.Regular, GraphicsUnit.Point))
            {
                measure.PageUnit = GraphicsUnit.Point;
                return measure.MeasureString(text, font, PointF.Empty, StringFormat.GenericTypographic);
            }
        }

        /// <summary>
        /// Wraps runs of text (size and weight each) into lines no wider than width, starting at (x, y);
        /// a line feed or vertical tab breaks the line. Returns the height used.
        /// </summary>
        public static float Flow(List<PageItem> into, float x, float y, float width, IEnumerable<Tuple<string, float, bool>> runs)
        {
            float lineX = 0, lineHeight = 0, top = y;
            var line = new List<PageItem>();
            Action newLine = () =>
            {
                if (lineHeight == 0) lineHeight = 12;
                foreach (var item in line)
                    item.Bounds = new RectangleF(item.Bounds.X, top + lineHeight - item.Bounds.Height, item.Bounds.Width, item.Bounds.Height);
                into.AddRange(line);
                line.Clear();
                top += lineHeight * 1.15f;
                lineX = lineHeight = 0;
            };
            foreach (var run in runs)
            {
                foreach (var piece in Regex.Split(run.Item1 ?? string.Empty, @"(\r\n|[\n\r\v\f]| +)"))
                {
                    if (piece.Length == 0) continue;
                    if (piece == "\r\n" || "\n\r\v\f".Contains(piece)) { if (lineHeight == 0) lineHeight = run.Item2 * 1.2f; newLine(); continue; }
                    if (piece[0] == ' ') { lineX += piece.Length * run.Item2 * 0.28f; continue; }
                    var size = Measure(piece, run.Item2, run.Item3);
                    if (lineX + size.Width > width && line.Count > 0) newLine();
                    line.Add(new PageItem { Text = piece, FontSize = run.Item2, Bold = run.Item3, Bounds = new RectangleF(x + lineX, 0, size.Width, run.Item2 * 1.2f) });
                    lineX += size.Width;
                    lineHeight = Math.Max(lineHeight, run.Item2 * 1.2f);
                }
            }
            if (line.Count > 0 || top == y) newLine();
            return top - y;
        }

        public static void WritePdf(IEnumerable<Page> pages, string fileName)
        {
            var pdf = new PdfDocument();
            foreach (var page in pages)
            {
                var pdfPage = pdf.AddPage();
                pdfPage.Width = XUnit.FromPoint(page.Size.Width);
                pdfPage.Height = XUnit.FromPoint(page.Size.Height);
                using (var g = XGraphics.FromPdfPage(pdfPage))
                {
                    foreach (var item in page.Items)
                    {
                        var r = new XRect(item.Bounds.X, item.Bounds.Y, item.Bounds.Width, item.Bounds.Height);
                        if (item.Picture != null)
                            using (var image = XImage.FromStream(new MemoryStream(item.Picture)))
                                g.DrawImage(image, r);
                        if (item.Frame)
                            g.DrawRectangle(XPens.Black, r);
                        // Text and frames are always black here; the colour, italics and underline
                        // of the source run never reach the page, unlike Aspose's rendering.
                        if (item.Text != null)
                            g.DrawString(item.Text, new XFont(FontFamily, item.FontSize, item.Bold ? XFontStyleEx.Bold : XFontStyleEx.Regular), XBrushes.Black, r, XStringFormats.TopLeft);
                    }
                }
            }
            pdf.Save(fileName);
        }

        /// <summary>Draws a page with its top left corner at the Graphics' origin, one unit a point.</summary>
        public static void Draw(Page page, Graphics g)
        {
            var state = g.Save();
            g.PageUnit = GraphicsUnit.Point;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            g.FillRectangle(Brushes.White, 0, 0, page.Size.Width, page.Size.Height);
            foreach (var item in page.Items)
            {
                if (item.Picture != null)
                    using (var image = Image.FromStream(new MemoryStream(item.Picture)))
                        g.DrawImage(image, item.Bounds);
                if (item.Frame)
                    g.DrawRectangle(Pens.Black, item.Bounds.X, item.Bounds.Y, item.Bounds.Width, item.Bounds.Height);
                if (item.Text != null)
                    using (var font = new Font(FontFamily, item.FontSize, item.Bold ? FontStyle.Bold : FontStyle.Regular, GraphicsUnit.Point))
                        g.DrawString(item.Text, font, Brushes.Black, item.Bounds.Location, StringFormat.GenericTypographic);
            }
            g.Restore(state);
        }
    }
}
