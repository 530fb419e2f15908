// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): how a popup was closed.
namespace Syncfusion.Windows.Forms
{
    public enum PopupCloseType { Done, Canceled, Deactivated }
}
