// Stand-in for Aspose.Cells.CommentCollection: the cell comments of a sheet; a comment's index names its cell.
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Aspose.Cells
{
    public class CommentCollection
    {
        /// <summary>The columns of a sheet: index = row * Columns + column.</summary>
        const int Columns = 16384;
        readonly ISheet sheet;

        internal CommentCollection(ISheet sheet) { this.sheet = sheet; }

        /// <summary>Adds an empty comment to a cell named such as "D53"; returns its index.</summary>
        public int Add(string cellName)
        {
            var reference = new CellReference(cellName);
            IClientAnchor anchor = sheet.Workbook.GetCreationHelper().CreateClientAnchor();
            anchor.Col1 = reference.Col + 1;
            anchor.Col2 = reference.Col + 4;
            anchor.Row1 = reference.Row;
            anchor.Row2 = reference.Row + 4;
            IDrawing drawing = sheet.DrawingPatriarch ?? sheet.CreateDrawingPatriarch();
            Cell.At(sheet, reference.Row, reference.Col).CellComment = drawing.CreateCellComment(anchor);
            return reference.Row * Columns + reference.Col;
        }

        public Comment this[int index]
        {
            get { return new Comment(sheet.GetCellComment(new CellAddress(index / Columns, index % Columns)), sheet.Workbook); }
        }
    }
}
