// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the columns a data-bound grid shows.
using System.Data;
using System.Linq;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridModelDataBinder
    {
        private readonly GridDataBoundGrid grid;

        internal GridModelDataBinder(GridDataBoundGrid grid)
        {
            this.grid = grid;
            InternalColumns = new GridInternalColumns();
        }

        /// <summary>The shown columns, from 0: the GridBoundColumns, or else every table column that is not hidden.</summary>
        public GridInternalColumns InternalColumns { get; }

        /// <summary>Builds InternalColumns again and shows them.</summary>
        public void InitializeColumns()
        {
            InternalColumns.Clear();
            if (grid.GridBoundColumns.Count > 0)
            {
                InternalColumns.AddRange(grid.GridBoundColumns);
            }
            else if (grid.List != null)
            {
                foreach (DataColumn column in grid.List.Table.Columns.Cast<DataColumn>().Where(c => c.ColumnMapping != MappingType.Hidden))
                {
                    InternalColumns.Add(new GridBoundColumn { MappingName = column.ColumnName, HeaderText = column.Caption });
                }
            }
            grid.BuildColumns();
        }
    }
}
