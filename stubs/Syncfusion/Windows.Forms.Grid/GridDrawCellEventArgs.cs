// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the GridDrawCell event.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public delegate void GridDrawCellEventHandler(object sender, GridDrawCellEventArgs e);

    public class GridDrawCellEventArgs : EventArgs
    {
        public GridDrawCellEventArgs(int rowIndex, int colIndex, Graphics graphics, Rectangle bounds)
        {
            RowIndex = rowIndex;
            ColIndex = colIndex;
            Graphics = graphics;
            Bounds = bounds;
        }

        public int RowIndex { get; }
        public int ColIndex { get; }
        public Graphics Graphics { get; }
        public Rectangle Bounds { get; }
        public bool Cancel { get; set; }
    }
}
