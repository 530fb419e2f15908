// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): a node's edited label.
using System;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void TreeNodeAdvEditEventHandler(object sender, TreeNodeAdvEditEventArgs e);

    public class TreeNodeAdvEditEventArgs : EventArgs
    {
        public TreeNodeAdvEditEventArgs(TreeNodeAdv node, string label)
        {
            Node = node;
            Label = label;
        }

        public TreeNodeAdv Node { get; }
        public string Label { get; }
    }
}
