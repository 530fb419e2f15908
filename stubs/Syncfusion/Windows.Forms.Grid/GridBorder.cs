// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): one border line of a cell.
using System.Drawing;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridBorder
    {
        public static readonly GridBorder Empty = new GridBorder(GridBorderStyle.None);

        public GridBorder(GridBorderStyle style)
        {
            Style = style;
        }

        public GridBorder(GridBorderStyle style, Color color) : this(style)
        {
            Color = color;
        }

        public GridBorderStyle Style { get; }
        public Color Color { get; }
    }
}
