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

        internal static void Set(ICell cell, object value)
        {
            if (value == null) cell.SetBlank();
            else if (value is bool) cell.SetCellValue((bool)value);
            else if (value is string) cell.SetCellValue((string)value);
            else cell.SetCellValue(System.Convert.ToDouble(value));
        }
    }
}
