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

        /// <summary>Writes to every cell the parts of the style that the flag names (all of it with All).</summary>
        public void ApplyStyle(Style style, StyleFlag flag)
        {
            for (int r = 0; r < RowCount; r++)
                for (int c = 0; c < ColumnCount; c++)
                {
                    Cell cell = this[r, c];
                    Style look = style;
                    if (!flag.All)
                    {
                        look = cell.GetStyle();
                        if (flag.Borders)
                        {
                            look.Borders.Top = style.Borders.Top;
                            look.Borders.Bottom = style.Borders.Bottom;
                            look.Borders.Left = style.Borders.Left;
                            look.Borders.Right = style.Borders.Right;
                            look.Borders.DiagonalStyle = style.Borders.DiagonalStyle;
                        }
                        if (flag.FontBold) look.Font.IsBold = style.Font.IsBold;
                    }
                    cell.SetStyle(look);
                }
        }

        /// <summary>Gives the cells from this range's first cell on the looks of the source range's cells (of the same workbook).</summary>
        public void CopyStyle(Range source)
        {
            Each(source, (from, to) => to.CellStyle = from.CellStyle);
        }

        /// <summary>Copies the source range's values, formulas and looks to the cells from this range's first cell on.</summary>
        public void Copy(Range source)
        {
            Each(source, (from, to) =>
            {
                if (from.CellType == CellType.Formula) to.SetCellFormula(from.CellFormula);
                else Cell.Set(to, new Cell(from).Value);
                to.CellStyle = from.CellStyle;
            });
        }

        void Each(Range source, System.Action<ICell, ICell> copy)
        {
            for (int r = 0; r < source.RowCount; r++)
            {
                IRow row = source.sheet.GetRow(source.firstRow + r);
                for (int c = 0; c < source.ColumnCount; c++)
                {
                    ICell from = row == null ? null : row.GetCell(source.firstColumn + c);
                    if (from != null) copy(from, Cell.At(sheet, firstRow + r, firstColumn + c));
                }
            }
        }
    }
}
