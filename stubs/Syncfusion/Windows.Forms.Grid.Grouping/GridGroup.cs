// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): a group of records of a grouping grid.
namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridGroup : IGridGroupOptionsSource
    {
        internal GridGroup(object category, int recordCount, GridGroupOptions groupOptions)
        {
            Category = category;
            RecordCount = recordCount;
            GroupOptions = groupOptions;
        }

        /// <summary>The value the group's records share.</summary>
        public object Category { get; }

        public int RecordCount { get; }

        public GridGroupOptions GroupOptions { get; }
    }
}
