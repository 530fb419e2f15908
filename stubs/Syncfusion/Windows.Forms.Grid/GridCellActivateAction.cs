// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridCellActivateAction.
namespace Syncfusion.Windows.Forms.Grid
{
    [System.Flags]
    public enum GridCellActivateAction { None=0, ClickOnCell=1, SelectAll=2 }
}
