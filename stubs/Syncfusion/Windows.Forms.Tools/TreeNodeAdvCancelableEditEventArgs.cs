// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): an edited label that a handler may refuse.
namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void TreeNodeAdvCancelableEditEventHandler(object sender, TreeNodeAdvCancelableEditEventArgs e);

    /// <summary>Cancel keeps the old label; ContinueEditing opens the editor again.</summary>
    public class TreeNodeAdvCancelableEditEventArgs : TreeNodeAdvEditEventArgs
    {
        public TreeNodeAdvCancelableEditEventArgs(TreeNodeAdv node, string label) : base(node, label)
        {
        }

        public bool Cancel { get; set; }
        public bool ContinueEditing { get; set; }
    }
}
