// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the pressed state of a toggling ButtonAdv.
namespace Syncfusion.Windows.Forms
{
    public enum ButtonAdvState { Pressed = 1, Unpressed = 2 }
}
