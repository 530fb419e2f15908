// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the records of a grouping grid as shown.
using System.Collections.Generic;
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridTable
    {
        private readonly GridGroupingControl grid;

        internal GridTable(GridGroupingControl grid)
        {
            this.grid = grid;
            SelectedRecords = new SelectedRecordsCollection(grid.GetSelectedRecords, grid.ClearSelection);
        }

        /// <summary>All records in display order (by group, then as in the data).</summary>
        public List<Record> Records => grid.GetRecords();

        public SelectedRecordsCollection SelectedRecords { get; }

        public GridDisplayElements DisplayElements => new GridDisplayElements(grid.GetElements());

        /// <summary>The record of the current row, or null.</summary>
        public Record CurrentRecord
        {
            get => grid.GetCurrentRecord();
            set => grid.SetCurrentRecord(value);
        }

        public void ExpandAllGroups() => grid.SetAllGroupsExpanded(true);

        public void CollapseAllGroups() => grid.SetAllGroupsExpanded(false);
    }
}
