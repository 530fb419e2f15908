// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): a summary of one field over a group.
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>A DoubleAggregate summary gives the average (and sum, minimum, maximum) of DataMember.</summary>
    public class GridSummaryColumnDescriptor
    {
        public GridSummaryColumnDescriptor(string name, SummaryType summaryType, string dataMember, string format)
        {
            Name = name;
            SummaryType = summaryType;
            DataMember = dataMember;
            Format = format;
        }

        public string Name { get; }
        public SummaryType SummaryType { get; }
        public string DataMember { get; }
        public string Format { get; }

        /// <summary>The name a group sort order uses to refer to this summary.</summary>
        public string GetSummaryDescriptorName() => Name;
    }
}
