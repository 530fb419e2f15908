// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridScrollCurrentCellReason.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridScrollCurrentCellReason { Any }
}
