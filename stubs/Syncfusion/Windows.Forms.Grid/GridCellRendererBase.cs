// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the renderer of a grid cell.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridCellRendererBase
    {
        private readonly GridDataBoundGrid grid;

        internal GridCellRendererBase(GridDataBoundGrid grid)
        {
            this.grid = grid;
        }

        /// <summary>While the cell is edited, the text in its editor; else its value.</summary>
        public object ControlValue => grid.View.EditingControl != null ? grid.View.EditingControl.Text : grid.View.CurrentCell?.Value;

        /// <summary>The drop-down of the cell (none for the cells of the stand-in grid).</summary>
        public Control DropDownContainer { get; } = new Panel();
    }
}
