// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools.MultiColumnTreeView): style settings (the stand-in tree draws plain nodes).
namespace Syncfusion.Windows.Forms.Tools.MultiColumnTreeView
{
    public class TreeColumnAdvStyleInfo
    {
    }
}
