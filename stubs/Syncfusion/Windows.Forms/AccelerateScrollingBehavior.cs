// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): how a control scrolls while a mouse button is held.
namespace Syncfusion.Windows.Forms
{
    public enum AccelerateScrollingBehavior { None, Immediate, ExponentialScroll, LeftRight, Forcefully }
}
