// Stand-in for Syncfusion Essential Studio (Syncfusion.Drawing): the fill of a cell or node.
using System.Drawing;

namespace Syncfusion.Drawing
{
    /// <summary>A fill of one colour; the parameterless one is the default (no colour).</summary>
    public class BrushInfo
    {
        public BrushInfo()
        {
        }

        public BrushInfo(Color color)
        {
            BackColor = color;
        }

        public Color BackColor { get; }
    }
}
