// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the area of a grouping grid that shows its rows.
using System.Drawing;
using System.Windows.Forms;
using Syncfusion.Grouping;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public class GridTableControl
    {
        private readonly GridGroupingControl grid;

        internal GridTableControl(GridGroupingControl grid)
        {
            this.grid = grid;
        }

        public Rectangle ClientRectangle => grid.View.ClientRectangle;

        public Point PointToClient(Point screenPoint) => grid.View.PointToClient(screenPoint);

        /// <summary>The display element at a point of this control, or null.</summary>
        public Element PointToNestedDisplayElement(Point point)
        {
            DataGridView.HitTestInfo hit = grid.View.HitTest(point.X, point.Y);
            return hit.RowIndex >= 0 ? grid.Table.DisplayElements[hit.RowIndex] : null;
        }

        /// <summary>Scrolls the display element of range's first row into view.</summary>
        public void ScrollCellInView(GridRangeInfo range, GridScrollCurrentCellReason reason)
        {
            if (range.Top >= 0 && range.Top < grid.View.Rows.Count) grid.View.FirstDisplayedScrollingRowIndex = range.Top;
        }
    }
}
