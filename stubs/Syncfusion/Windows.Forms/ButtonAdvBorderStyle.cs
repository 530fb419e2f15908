// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the border of a ButtonAdv.
namespace Syncfusion.Windows.Forms
{
    public enum ButtonAdvBorderStyle { None, FlatFlat, Office2007Button }
}
