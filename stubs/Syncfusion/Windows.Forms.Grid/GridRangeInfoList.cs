// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the selected ranges of a grid.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>The selection is a set of whole rows.</summary>
    public class GridRangeInfoList
    {
        private readonly GridDataBoundGrid grid;

        internal GridRangeInfoList(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public int Count => grid.View.SelectedRows.Count > 0 ? grid.View.SelectedRows.Count : grid.View.SelectedCells.Count;

        public void Clear() => grid.View.ClearSelection();

        public void Add(GridRangeInfo range)
        {
            for (int row = System.Math.Max(1, range.Top); row <= range.Bottom && row <= grid.View.Rows.Count; row++)
            {
                foreach (DataGridViewCell cell in grid.View.Rows[row - 1].Cells)
                {
                    if (cell.Visible) cell.Selected = true;
                }
            }
        }
    }
}
