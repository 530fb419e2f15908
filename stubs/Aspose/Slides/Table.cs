// Stand-in for Aspose.Slides (old API): a table shape; cells are addressed column first.
using System.Collections.Generic;
using System.Linq;
using DocumentFormat.OpenXml;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Table : Shape
    {
        internal Table(Slide slide, OpenXmlElement element) : base(slide, element)
        {
        }

        private A.Table Grid => Element.Descendants<A.Table>().First();

        public int RowsNumber => Grid.Elements<A.TableRow>().Count();

        public int ColumnsNumber => Grid.TableGrid.Elements<A.GridColumn>().Count();

        public Cell GetCell(int column, int row)
        {
            var cell = Grid.Elements<A.TableRow>().ElementAtOrDefault(row)?.Elements<A.TableCell>().ElementAtOrDefault(column);
            return cell == null ? null : new Cell(cell);
        }

        /// <summary>Adds a row at the end formatted as the last one, each cell holding one empty portion.</summary>
        public void AddRow()
        {
            var last = Grid.Elements<A.TableRow>().Last();
            var row = (A.TableRow)last.CloneNode(true);
            foreach (var cell in row.Elements<A.TableCell>())
            {
                foreach (var paragraph in cell.TextBody.Elements<A.Paragraph>().Skip(1).ToList())
                    paragraph.Remove();
                var runs = cell.TextBody.Elements<A.Paragraph>().First().Elements<A.Run>().ToList();
                foreach (var run in runs.Skip(1))
                    run.Remove();
                if (runs.Count > 0)
                    runs[0].Text.Text = string.Empty;
            }
            Grid.InsertAfter(row, last);
        }

        /// <summary>
        /// Draws only each cell's text and a plain frame; cell fills, border styles and colours are
        /// not drawn, though Aspose.Slides renders them. Each row grows from its set height to fit
        /// its text plus 4 points.
        /// </summary>
        internal override void Render(List<PageItem> items)
        {
            var bounds = Bounds;
            var widths = Grid.TableGrid.Elements<A.GridColumn>().Select(c => c.Width.Value / EmuPerPoint).ToList();
            float y = bounds.Y;
            foreach (var row in Grid.Elements<A.TableRow>())
            {
                float x = bounds.X, height = row.Height.Value / EmuPerPoint;
                var cells = new List<PageItem>();
                int column = 0;
                foreach (var cell in row.Elements<A.TableCell>())
                {
                    var text = new List<PageItem>();
                    new TextFrame(cell.TextBody).Render(text, new System.Drawing.RectangleF(x, y, widths[column], height));
                    height = text.Select(t => t.Bounds.Bottom + 4 - y).DefaultIfEmpty(height).Max();
                    cells.Add(new PageItem { Bounds = new System.Drawing.RectangleF(x, y, widths[column], 0), Frame = true });
                    items.AddRange(text);
                    x += widths[column++];
                }
                foreach (var frame in cells)
                    frame.Bounds = new System.Drawing.RectangleF(frame.Bounds.X, y, frame.Bounds.Width, height);
                items.AddRange(cells);
                y += height;
            }
        }
    }
}
