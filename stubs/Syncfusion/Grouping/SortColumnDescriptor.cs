// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): a grouped (sorted) column of a grouping grid.
namespace Syncfusion.Grouping
{
    /// <summary>
    /// Groups by the field Name. SetGroupSummarySortOrder(summary, "Average") orders the groups by
    /// the average of that group summary instead of by their values.
    /// </summary>
    public class SortColumnDescriptor
    {
        public SortColumnDescriptor(string name)
        {
            Name = name;
        }

        public string Name { get; }

        public string GroupSortSummaryName { get; private set; }

        public string GroupSortSummaryProperty { get; private set; }

        public void SetGroupSummarySortOrder(string summaryDescriptorName, string propertyName)
        {
            GroupSortSummaryName = summaryDescriptorName;
            GroupSortSummaryProperty = propertyName;
        }
    }
}
