// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the column widths of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridColWidths
    {
        private readonly GridDataBoundGrid grid;

        internal GridColWidths(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public int this[int colIndex]
        {
            get => colIndex == 0 ? (grid.View.RowHeadersVisible ? grid.View.RowHeadersWidth : 0) : grid.View.Columns[colIndex - 1].Width;
            set
            {
                if (colIndex == 0) grid.View.RowHeadersWidth = System.Math.Max(4, value);
                else grid.View.Columns[colIndex - 1].Width = System.Math.Max(2, value);
            }
        }
    }
}
