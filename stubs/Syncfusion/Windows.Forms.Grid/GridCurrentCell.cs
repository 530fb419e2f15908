// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the current cell of a grid.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>The cell with the focus; RowIndex and ColIndex count from 1 (0 when there is none).</summary>
    public class GridCurrentCell
    {
        private readonly GridDataBoundGrid grid;

        internal GridCurrentCell(GridDataBoundGrid grid)
        {
            this.grid = grid;
            Renderer = new GridCellRendererBase(grid);
        }

        private DataGridViewCell Cell => grid.View.CurrentCell;

        public int RowIndex => Cell == null ? 0 : Cell.RowIndex + 1;

        public int ColIndex => Cell == null ? 0 : Cell.ColumnIndex + 1;

        public bool IsEditing => grid.View.IsCurrentCellInEditMode;

        /// <summary>The renderer of the current cell; its ControlValue is the text being typed.</summary>
        public GridCellRendererBase Renderer { get; }

        public void BeginEdit()
        {
            if (Cell != null && !Cell.ReadOnly) grid.View.BeginEdit(false);
        }

        /// <summary>Writes the value being typed into the data.</summary>
        public bool ConfirmChanges(bool closeDropDown)
        {
            grid.CommitChanges();
            return true;
        }

        public bool MoveTo(int rowIndex, int colIndex)
        {
            if (rowIndex < 1 || rowIndex > grid.View.Rows.Count || colIndex < 1 || colIndex > grid.View.Columns.Count || !grid.View.Columns[colIndex - 1].Visible)
            {
                return false;
            }
            grid.View.CurrentCell = grid.View[colIndex - 1, rowIndex - 1];
            return true;
        }

        public bool MoveDown(int numRows)
        {
            return MoveTo(System.Math.Min(RowIndex + numRows, grid.View.Rows.Count), System.Math.Max(1, ColIndex));
        }

        public bool Move(GridDirectionType direction, int count, bool extendSelection)
        {
            switch (direction)
            {
                case GridDirectionType.Up: return MoveTo(System.Math.Max(1, RowIndex - count), System.Math.Max(1, ColIndex));
                case GridDirectionType.Down: return MoveDown(count);
                case GridDirectionType.Left: return MoveTo(RowIndex, System.Math.Max(1, ColIndex - count));
                default: return MoveTo(RowIndex, ColIndex + count);
            }
        }
    }
}
