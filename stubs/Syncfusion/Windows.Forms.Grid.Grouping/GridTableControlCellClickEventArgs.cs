// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): a click on a cell of a grouping grid.
using System;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public delegate void GridTableControlCellClickEventHandler(object sender, GridTableControlCellClickEventArgs e);

    /// <summary>The parts' handlers read nothing of the click: they act on the grid's current record.</summary>
    public class GridTableControlCellClickEventArgs : EventArgs
    {
    }
}
