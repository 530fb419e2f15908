// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a tab style of TabControlAdv, named by its type.
namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>The stand-in tab control draws the system's tabs whatever the style.</summary>
    public class TabRendererIE7
    {
    }
}
