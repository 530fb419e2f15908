// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the look of a ButtonAdv.
namespace Syncfusion.Windows.Forms
{
    public enum ButtonAppearance { Office2007, Metro }
}
