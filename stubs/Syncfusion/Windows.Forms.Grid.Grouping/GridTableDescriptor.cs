// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the columns, grouping and summaries of a grouping grid.
using System.Collections.Generic;
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridTableDescriptor
    {
        /// <summary>The shown columns; all the data's columns while empty.</summary>
        public GridColumnDescriptorCollection Columns { get; } = new GridColumnDescriptorCollection();

        /// <summary>The records are grouped by the first of these.</summary>
        public List<SortColumnDescriptor> GroupedColumns { get; } = new List<SortColumnDescriptor>();

        public List<GridSummaryRowDescriptor> SummaryRows { get; } = new List<GridSummaryRowDescriptor>();

        public List<GridConditionalFormatDescriptor> ConditionalFormats { get; } = new List<GridConditionalFormatDescriptor>();

        public GridGroupOptions ChildGroupOptions { get; } = new GridGroupOptions();

        public bool ForceEmptyColumns { get; set; }
        public bool ForceEmptyRelations { get; set; }
        public bool ForceEmptyVisibleColumns { get; set; }
    }
}
