// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Tools): the painting of a tree node.
using System;
using System.Drawing;

namespace Syncfusion.Windows.Forms.Tools
{
    /// <summary>
    /// Hands a paint handler the drawn node, its Graphics and bounds.
    /// </summary>
    public delegate void TreeNodeAdvPaintEventHandler(object sender, TreeNodeAdvPaintEventArgs e);

    public class TreeNodeAdvPaintEventArgs : EventArgs
    {
        public TreeNodeAdvPaintEventArgs(TreeNodeAdv node, Graphics graphics, Rectangle bounds)
        {
            Node = node;
            Graphics = graphics;
            Bounds = bounds;
        }

        public TreeNodeAdv Node { get; }
        public Graphics Graphics { get; }
        public Rectangle Bounds { get; }
    }
}
