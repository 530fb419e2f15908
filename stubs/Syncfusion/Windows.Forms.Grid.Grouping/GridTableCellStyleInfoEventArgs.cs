// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid.Grouping): the query for the style of a cell of a grouping grid.
using System;

namespace Syncfusion.Windows.Forms.Grid.Grouping
{
    public delegate void GridTableCellStyleInfoEventHandler(object sender, GridTableCellStyleInfoEventArgs e);

    /// <summary>A handler may set Style.BackColor; RowIndex is the display element's index.</summary>
    public class GridTableCellStyleInfoEventArgs : EventArgs
    {
        public GridTableCellStyleInfoEventArgs(int rowIndex, int colIndex)
        {
            RowIndex = rowIndex;
            ColIndex = colIndex;
        }

        public int RowIndex { get; }
        public int ColIndex { get; }
        public GridStyleInfo Style { get; } = new GridStyleInfo();
    }
}
