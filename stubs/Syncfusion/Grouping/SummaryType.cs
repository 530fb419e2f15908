// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): values of SummaryType.
namespace Syncfusion.Grouping
{
    public enum SummaryType { Count, DoubleAggregate }
}
