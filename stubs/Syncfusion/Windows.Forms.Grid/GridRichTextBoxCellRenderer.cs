// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the renderer of a rich text cell with a drop-down editor.
namespace Syncfusion.Windows.Forms.Grid
{
    /// <summary>The stand-in grid edits rich text cells in place, so it hands out no renderer of this kind.</summary>
    public class GridRichTextBoxCellRenderer : GridCellRendererBase
    {
        private GridRichTextBoxCellRenderer() : base(null)
        {
        }
    }
}
