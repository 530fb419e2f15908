// Stand-in for Syncfusion Windows Forms Tools (Syncfusion.Windows.Forms.Tools): how the drop marker of a drag is drawn.
using System;
using System.Drawing;

namespace Syncfusion.Windows.Forms.Tools
{
    public delegate void QueryDragInsertInfoEventHandler(object sender, QueryDragInsertInfoEventArgs e);

    public class QueryDragInsertInfoEventArgs : EventArgs
    {
        public Color DragInsertColor { get; set; } = Color.Black;
    }
}
