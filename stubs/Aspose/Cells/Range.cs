// Stand-in for Aspose.Cells.Range: a block of cells, possibly named.
using NPOI.SS.UserModel;

namespace Aspose.Cells
{
    public class Range
    {
        readonly ISheet sheet;
        readonly int firstRow, firstColumn;

        internal Range(ISheet sheet, int firstRow, int firstColumn, int rowCount, int columnCount, string name)
        {
            this.sheet = sheet; this.firstRow = firstRow; this.firstColumn = firstColumn;
            RowCount = rowCount; ColumnCount = columnCount; Name = name;
        }

        public int RowCount { get; private set; }
        public int ColumnCount { get; private set; }
        public string Name { get; private set; }

        /// <summary>The cell at a row and column offset inside the range.</summary>
        public Cell this[int rowOffset, int columnOffset]
        {
            get
            {
                int r = firstRow + rowOffset, c = firstColumn + columnOffset;
                IRow row = sheet.GetRow(r) ?? sheet.CreateRow(r);
                return new Cell(row.GetCell(c) ?? row.CreateCell(c));
            }
        }
    }
}
