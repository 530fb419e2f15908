// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridTextAlign.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridTextAlign { Default, Left, Right }
}
