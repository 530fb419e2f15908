// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): values of DisplayElementKind.
namespace Syncfusion.Grouping
{
    public enum DisplayElementKind { None, Record, Caption }
}
