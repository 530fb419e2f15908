// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the GridRowColSize event.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public delegate void GridRowColSizeEventHandler(object sender, GridRowColSizeEventArgs e);

    public class GridRowColSizeEventArgs : EventArgs
    {
        public GridRowColSizeEventArgs(int index, int size)
        {
            Index = index;
            Size = size;
        }

        public int Index { get; }
        public int Size { get; set; }
        public bool Handled { get; set; }
    }
}
