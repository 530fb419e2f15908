// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the query for the style of a cell of a grouping grid.
using System;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    /// <summary>The stand-in grid raises no style query (no part wires a handler to one).</summary>
    public class GridTableCellStyleInfoEventArgs : EventArgs
    {
    }
}
