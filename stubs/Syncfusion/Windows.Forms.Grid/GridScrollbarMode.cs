// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridScrollbarMode.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridScrollbarMode { Disabled, Automatic }
}
