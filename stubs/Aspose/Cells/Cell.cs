// Stand-in for Aspose.Cells.Cell: one cell's row and value (text, number, true/false, or null when empty).
using NPOI.SS.UserModel;

namespace Aspose.Cells
{
    public class Cell
    {
        readonly ICell cell;

        internal Cell(ICell cell) { this.cell = cell; }

        public int Row { get { return cell.RowIndex; } }

        public object Value
        {
            get { return Read(cell, cell.CellType); }
            set { Set(cell, value); }
        }

        static object Read(ICell cell, CellType type)
        {
            switch (type)
            {
                case CellType.String:
                    string text = cell.StringCellValue;
                    return string.IsNullOrEmpty(text) ? null : text;
                case CellType.Numeric: return cell.NumericCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Formula: return Read(cell, cell.CachedFormulaResultType);
                default: return null;
            }
        }

        /// <summary>Puts a text, number or true/false in the cell (null empties it).</summary>
        public void PutValue(object value)
        {
            Set(cell, value);
        }

        public Style GetStyle()
        {
            return Style.From(cell.CellStyle, cell.Sheet.Workbook);
        }

        public void SetStyle(Style style)
        {
            cell.CellStyle = style.ToCellStyle(cell.Sheet.Workbook);
        }

        /// <summary>The cell at a zero-based row and column, made when it is not there yet.</summary>
        internal static ICell At(ISheet sheet, int row, int column)
        {
            IRow cells = sheet.GetRow(row) ?? sheet.CreateRow(row);
            return cells.GetCell(column) ?? cells.CreateCell(column);
        }

        internal static void Set(ICell cell, object value)
        {
            if (value == null) cell.SetBlank();
            else if (value is bool) cell.SetCellValue((bool)value);
            else if (value is string) cell.SetCellValue((string)value);
            else cell.SetCellValue(System.Convert.ToDouble(value));
        }
    }
}
