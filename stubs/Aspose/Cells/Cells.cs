// Stand-in for Aspose.Cells.Cells: the cells of a sheet (zero-based rows and columns).
using System.Data;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Aspose.Cells
{
    public class Cells
    {
        readonly ISheet sheet;

        internal Cells(ISheet sheet) { this.sheet = sheet; }

        /// <summary>The last row holding a value, or -1 for an empty sheet.</summary>
        public int MaxDataRow
        {
            get
            {
                for (int r = sheet.LastRowNum; r >= 0; r--)
                {
                    IRow row = sheet.GetRow(r);
                    if (row != null) foreach (ICell cell in row) if (new Cell(cell).Value != null) return r;
                }
                return -1;
            }
        }

        /// <summary>The last column holding a value, or -1 for an empty sheet.</summary>
        public int MaxDataColumn
        {
            get
            {
                int max = -1;
                for (int r = 0; r <= sheet.LastRowNum; r++)
                {
                    IRow row = sheet.GetRow(r);
                    if (row != null) foreach (ICell cell in row) if (cell.ColumnIndex > max && new Cell(cell).Value != null) max = cell.ColumnIndex;
                }
                return max;
            }
        }

        /// <summary>
        /// Copies totalRows rows and totalColumns columns from (firstRow, firstColumn) into a table;
        /// with exportColumnName the first of those rows names the columns. Empty cells are DBNull.
        /// </summary>
        public DataTable ExportDataTable(int firstRow, int firstColumn, int totalRows, int totalColumns, bool exportColumnName)
        {
            var table = new DataTable();
            for (int c = 0; c < totalColumns; c++)
            {
                object header = exportColumnName ? new Range(sheet, firstRow, firstColumn, 1, totalColumns, null)[0, c].Value : null;
                string name = header == null ? "Column" + (c + 1) : header.ToString();
                while (table.Columns.Contains(name)) name += "_";
                table.Columns.Add(name, typeof(object));
            }
            for (int r = exportColumnName ? 1 : 0; r < totalRows; r++)
            {
                DataRow row = table.NewRow();
                for (int c = 0; c < totalColumns; c++)
                    row[c] = new Range(sheet, firstRow + r, firstColumn + c, 1, 1, null)[0, 0].Value ?? System.DBNull.Value;
                table.Rows.Add(row);
            }
            return table;
        }

        /// <summary>The range between two cell names such as "A2" and "A500".</summary>
        public Range CreateRange(string upperLeftCell, string lowerRightCell)
        {
            var first = new CellReference(upperLeftCell);
            var last = new CellReference(lowerRightCell);
            return new Range(sheet, first.Row, first.Col, last.Row - first.Row + 1, last.Col - first.Col + 1, null);
        }

        /// <summary>The cell named such as "C2".</summary>
        public Cell this[string cellName]
        {
            get
            {
                var reference = new CellReference(cellName);
                return new Cell(Cell.At(sheet, reference.Row, reference.Col));
            }
        }

        public void SetRowHeight(int row, double height)
        {
            (sheet.GetRow(row) ?? sheet.CreateRow(row)).HeightInPoints = (float)height;
        }

        /// <summary>A width in characters.</summary>
        public void SetColumnWidth(int column, double width)
        {
            sheet.SetColumnWidth(column, (int)(width * 256));
        }

        public void Merge(int firstRow, int firstColumn, int totalRows, int totalColumns)
        {
            sheet.AddMergedRegion(new CellRangeAddress(firstRow, firstRow + totalRows - 1, firstColumn, firstColumn + totalColumns - 1));
        }

        public void HideRow(int row)
        {
            (sheet.GetRow(row) ?? sheet.CreateRow(row)).ZeroHeight = true;
        }

        public void HideColumn(int column)
        {
            sheet.SetColumnHidden(column, true);
        }
    }
}
