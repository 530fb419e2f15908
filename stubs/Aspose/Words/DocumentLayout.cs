// Stand-in for Aspose.Words: lays a document out in pages of its sections' size and margins (Letter
// with one-inch margins when a section gives none): paragraphs wrapped line by line in their runs' size
// and weight (11 point when unset) with 6 points after each, field results without their codes,
// pictures scaled to the text width, tables in framed cells as wide as their grid.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using Aspose.Words.Drawing;
using Aspose.Words.Fields;
using Aspose.Words.Tables;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    internal class DocumentLayout
    {
        private readonly List<Page> pages = new List<Page>();
        private SizeF size;
        private float top, bottom, y;

        /// <summary>
        /// The layout is built again from the current nodes on every call, so edits show at once;
        /// Aspose.Words instead keeps a layout once it is built until UpdatePageLayout is called.
        /// </summary>
        public static List<Page> Pages(Document document)
        {
            var layout = new DocumentLayout();
            // Only each section's body is laid out, so no headers, footers or footnotes are drawn,
            // unlike Aspose.Words.
            foreach (var section in document.Children.OfType<Section>())
                layout.Section(section);
            if (layout.pages.Count == 0)
                layout.pages.Add(new Page(new SizeF(612, 792)));
            return layout.pages;
        }

        private void Section(Section section)
        {
            var properties = section.Format.OfType<W.SectionProperties>().FirstOrDefault();
            var pageSize = properties?.GetFirstChild<W.PageSize>();
            var margin = properties?.GetFirstChild<W.PageMargin>();
            size = new SizeF((pageSize?.Width?.Value ?? 12240) / 20f, (pageSize?.Height?.Value ?? 15840) / 20f);
            top = (margin?.Top?.Value ?? 1440) / 20f;
            bottom = size.Height - (margin?.Bottom?.Value ?? 1440) / 20f;
            float left = (margin?.Left?.Value ?? 1440) / 20f, right = (margin?.Right?.Value ?? 1440) / 20f;
            NewPage();
            foreach (var block in section.Body.Children)
                Place(Block(block, left, size.Width - left - right));
        }

        private void NewPage()
        {
            pages.Add(new Page(size));
            y = top;
        }

        /// <summary>Puts laid-out lines (each from 0 down) on the pages, a line that does not fit starting a new page.</summary>
        private void Place(List<List<PageItem>> lines)
        {
            foreach (var line in lines)
            {
                float lineTop = line.Min(i => i.Bounds.Top), height = line.Max(i => i.Bounds.Bottom) - lineTop;
                if (y + height > bottom && y > top)
                    NewPage();
                foreach (var item in line)
                    item.Bounds = new RectangleF(item.Bounds.X, item.Bounds.Y - lineTop + y, item.Bounds.Width, item.Bounds.Height);
                pages[pages.Count - 1].Items.AddRange(line);
                y += height;
            }
        }

        /// <summary>A paragraph or table laid out from y = 0, as lines that are kept together.</summary>
        private static List<List<PageItem>> Block(Node block, float left, float width)
        {
            var lines = new List<List<PageItem>>();
            if (block is Paragraph paragraph)
            {
                float y = 0;
                var runs = new List<Tuple<string, float, bool>>();
                void FlowRuns()
                {
                    var items = new List<PageItem>();
                    y += PageWriter.Flow(items, left, y, width, runs);
                    lines.AddRange(items.GroupBy(i => i.Bounds.Bottom).Select(g => g.ToList()));
                    runs.Clear();
                }
                var inCode = new Stack<bool>();
                foreach (var node in paragraph.Children)
                {
                    if (node is FieldStart) inCode.Push(true);
                    else if (node is FieldSeparator && inCode.Count > 0) { inCode.Pop(); inCode.Push(false); }
                    else if (node is FieldEnd && inCode.Count > 0) inCode.Pop();
                    else if (node is Run run && !(inCode.Count > 0 && inCode.Peek()))
                        runs.Add(Tuple.Create(run.Text, FontSize(run), Bold(run)));
                    else if (node is Shape shape && shape.ImageBytes != null)
                    {
                        if (runs.Count > 0) FlowRuns();
                        float scale = (float)Math.Min(1, width / shape.Width);
                        var bounds = new RectangleF(left, y, (float)shape.Width * scale, (float)shape.Height * scale);
                        lines.Add(new List<PageItem> { new PageItem { Bounds = bounds, Picture = shape.ImageBytes } });
                        y = bounds.Bottom;
                    }
                }
                if (runs.Count > 0 || lines.Count == 0)
                {
                    if (runs.Count == 0) runs.Add(Tuple.Create(string.Empty, 11f, false));
                    FlowRuns();
                }
                if (lines.Count == 0)
                    lines.Add(new List<PageItem> { new PageItem { Bounds = new RectangleF(left, 0, 0, y) } });
                lines[lines.Count - 1].Add(new PageItem { Bounds = new RectangleF(left, y, 0, 6) });
            }
            else if (block is Table table)
            {
                var grid = table.Format.OfType<W.TableGrid>().FirstOrDefault()?.Elements<W.GridColumn>().Select(c => float.Parse(c.Width.Value) / 20f).ToList();
                foreach (Row row in table.Children.OfType<Row>())
                {
                    var cells = row.Children.OfType<Cell>().ToList();
                    // Cells take grid columns by position, so a cell spanning several grid columns
                    // gets the width of one column, where Aspose.Words draws it across every
                    // column it spans.
                    var widths = grid != null && grid.Count >= cells.Count ? grid : Enumerable.Repeat(width / Math.Max(cells.Count, 1), cells.Count).ToList();
                    float scale = Math.Min(1, width / Math.Max(widths.Take(cells.Count).Sum(), 1)), x = left, height = 0;
                    var items = new List<PageItem>();
                    var frames = new List<PageItem>();
                    for (int i = 0; i < cells.Count; i++)
                    {
                        float cellY = 3, cellWidth = widths[i] * scale;
                        foreach (var child in cells[i].Children)
                            foreach (var line in Block(child, x + 3, cellWidth - 6))
                            {
                                float lineTop = line.Min(l => l.Bounds.Top), lineHeight = line.Max(l => l.Bounds.Bottom) - lineTop;
                                foreach (var item in line)
                                    item.Bounds = new RectangleF(item.Bounds.X, item.Bounds.Y - lineTop + cellY, item.Bounds.Width, item.Bounds.Height);
                                items.AddRange(line);
                                cellY += lineHeight;
                            }
                        height = Math.Max(height, cellY + 3);
                        frames.Add(new PageItem { Bounds = new RectangleF(x, 0, cellWidth, 0), Frame = true });
                        x += cellWidth;
                    }
                    foreach (var frame in frames)
                        frame.Bounds = new RectangleF(frame.Bounds.X, 0, frame.Bounds.Width, height);
                    items.AddRange(frames);
                    lines.Add(items);
                }
            }
            return lines;
        }

        /// <summary>
        /// Size and weight come only from the run's own properties, with 11 points and regular as
        /// the fallback; Aspose.Words also resolves them through styles and document defaults.
        /// </summary>
        private static float FontSize(Run run)
        {
            var size = run.Format.OfType<W.RunProperties>().FirstOrDefault()?.FontSize?.Val?.Value;
            return size == null ? 11f : float.Parse(size) / 2;
        }

        private static bool Bold(Run run)
        {
            var bold = run.Format.OfType<W.RunProperties>().FirstOrDefault()?.Bold;
            return bold != null && (bold.Val == null || bold.Val.Value);
        }
    }
}
