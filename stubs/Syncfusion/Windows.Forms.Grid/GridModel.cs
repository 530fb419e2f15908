// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the rows and columns of a data-bound grid.
using System.Windows.Forms;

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

    /// <summary>Hidden columns by index or by mapping name.</summary>
    public class GridHideCols
    {
        private readonly GridDataBoundGrid grid;

        internal GridHideCols(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public bool this[string mappingName]
        {
            get => grid.HiddenColumns.Contains(mappingName);
            set
            {
                if (value) grid.HiddenColumns.Add(mappingName); else grid.HiddenColumns.Remove(mappingName);
                grid.BuildColumns();
            }
        }
    }

    /// <summary>The style of a shown column by its mapping name.</summary>
    public class GridColStyles
    {
        private readonly GridDataBoundGrid grid;

        internal GridColStyles(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        public GridStyleInfo this[string mappingName] => grid.Binder.InternalColumns[mappingName].StyleInfo;
    }

    public class GridRowStyles
    {
        private readonly GridDataBoundGrid grid;

        internal GridRowStyles(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        /// <summary>One per record row.</summary>
        public int Count => grid.Model.RowCount;
    }
}
