// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): what a button of the tools library shows.
namespace Syncfusion.Windows.Forms.Tools
{
    public enum ButtonTypes { Custom, PushButton }
}
