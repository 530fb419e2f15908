// Stand-in for Aspose.Slides (old API): a table cell and its text.
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class Cell
    {
        private readonly A.TableCell cell;

        internal Cell(A.TableCell cell)
        {
            this.cell = cell;
        }

        public TextFrame TextFrame => cell.TextBody == null ? null : new TextFrame(cell.TextBody);
    }
}
