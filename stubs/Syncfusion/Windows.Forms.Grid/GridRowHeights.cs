// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the row heights of a data-bound grid.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridRowHeights
    {
        private readonly GridDataBoundGrid grid;

        internal GridRowHeights(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public int this[int rowIndex]
        {
            get => rowIndex == 0 ? grid.View.ColumnHeadersHeight : grid.View.Rows[rowIndex - 1].Height;
            set
            {
                if (rowIndex == 0)
                {
                    grid.View.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
                    grid.View.ColumnHeadersHeight = System.Math.Max(4, value);
                }
                else grid.View.Rows[rowIndex - 1].Height = value;
            }
        }

        /// <summary>Sizes the rows of range to their content.</summary>
        public void ResizeToFit(GridRangeInfo range)
        {
            for (int row = System.Math.Max(1, range.Top); row <= range.Bottom && row <= grid.View.Rows.Count; row++)
            {
                grid.View.AutoResizeRow(row - 1);
            }
        }
    }
}
