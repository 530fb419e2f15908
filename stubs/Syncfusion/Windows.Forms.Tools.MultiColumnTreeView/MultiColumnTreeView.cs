// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools.MultiColumnTreeView): a tree whose nodes show
// one text a column, on a TreeView: the first column's text is the node's, the others are drawn at their column's
// place after it, headed by the column texts.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Syncfusion.Drawing;

namespace Syncfusion.Windows.Forms.Tools.MultiColumnTreeView
{
    public class MultiColumnTreeView : TreeView, ISupportInitialize
    {
        public MultiColumnTreeView()
        {
            Nodes = new TreeNodeAdvCollection(base.Nodes);
            DrawMode = TreeViewDrawMode.OwnerDrawText;
            FullRowSelect = true;
            HideSelection = false;
        }

        /// <summary>Raised when a node is selected (or the selection is cleared).</summary>
        public new event EventHandler AfterSelect;

        public new TreeNodeAdvCollection Nodes { get; }

        public new TreeNodeAdv SelectedNode
        {
            get => base.SelectedNode as TreeNodeAdv;
            set
            {
                base.SelectedNode = value;
                if (value == null) AfterSelect?.Invoke(this, EventArgs.Empty);
            }
        }

        public List<TreeColumnAdv> Columns { get; } = new List<TreeColumnAdv>();

        public List<StyleNamePair> BaseStylePairs { get; } = new List<StyleNamePair>();

        public AccelerateScrollingBehavior AccelerateScrolling { get; set; }

        public bool AutoAdjustMultiLineHeight { get; set; }

        public BrushInfo ColumnsHeaderBackground { get; set; }

        public ImageList LeftImageList
        {
            get => ImageList;
            set => ImageList = value;
        }

        /// <summary>The help-text and tooltip popups the designer styles; shown by nothing here.</summary>
        public Label HelpTextControl { get; } = new Label();

        public Label ToolTipControl { get; } = new Label();

        public void BeginInit() => BeginUpdate();

        public void EndInit() => EndUpdate();

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            AfterSelect?.Invoke(this, EventArgs.Empty);
        }

        protected override void OnDrawNode(DrawTreeNodeEventArgs e)
        {
            e.DrawDefault = true;
            var node = e.Node as TreeNodeAdv;
            if (node == null || Columns.Count < 2) return;
            int x = Columns[0].Width;
            for (int i = 1; i < Math.Min(Columns.Count, node.SubItems.Length); i++)
            {
                var bounds = new Rectangle(x, e.Bounds.Y, Columns[i].Width, e.Bounds.Height);
                var format = node.SubItems[i].Alignment == StringAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left;
                TextRenderer.DrawText(e.Graphics, node.SubItems[i].Text, Font, bounds, ForeColor, format);
                x += Columns[i].Width;
            }
        }
    }
}
