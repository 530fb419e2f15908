// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridSortBehavior.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridSortBehavior { None, SingleClick, DoubleClick, SortMultiColumns }
}
