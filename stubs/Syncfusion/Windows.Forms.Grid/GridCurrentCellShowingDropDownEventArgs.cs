// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the GridCurrentCellShowingDropDown event.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public delegate void GridCurrentCellShowingDropDownEventHandler(object sender, GridCurrentCellShowingDropDownEventArgs e);

    public class GridCurrentCellShowingDropDownEventArgs : EventArgs
    {
        public GridCurrentCellShowingDropDownEventArgs(Size size)
        {
            Size = size;
        }

        public Size Size { get; set; }
        public bool Cancel { get; set; }
    }
}
