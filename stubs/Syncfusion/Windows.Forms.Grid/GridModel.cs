// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the rows and columns of a data-bound grid.
namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>
    /// Rows count from 1 (row 0 is the header), columns from 1 (column 0 is the row header).
    /// QueryColWidth is asked for the width of every column whenever the grid lays out.
    /// </summary>
    public class GridModel
    {
        private readonly GridDataBoundGrid grid;

        internal GridModel(GridDataBoundGrid grid)
        {
            this.grid = grid;
            ColWidths = new GridColWidths(grid);
            RowHeights = new GridRowHeights(grid);
            HideCols = new GridHideCols(grid);
            ColStyles = new GridColStyles(grid);
            RowStyles = new GridRowStyles(grid);
        }

        public event GridRowColSizeEventHandler QueryColWidth;

        public int RowCount => grid.List == null ? 0 : grid.List.Count;

        public int ColCount => grid.Binder.InternalColumns.Count;

        public GridColWidths ColWidths { get; }
        public GridRowHeights RowHeights { get; }
        public GridHideCols HideCols { get; }
        public GridColStyles ColStyles { get; }
        public GridRowStyles RowStyles { get; }
        public bool DiscardReadOnly { get; set; }

        internal int QueryWidth(int index, int width)
        {
            GridRowColSizeEventArgs e = new GridRowColSizeEventArgs(index, width);
            QueryColWidth?.Invoke(grid, e);
            return e.Handled ? e.Size : width;
        }
    }
}
