// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): where TreeNodeAdv.Move puts a node by another.
namespace Syncfusion.Windows.Forms.Tools
{
    public enum NodePositions { Previous, Next, Child }
}
