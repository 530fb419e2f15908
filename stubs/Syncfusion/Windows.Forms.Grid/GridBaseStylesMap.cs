// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the named base styles of a grid.
using System.Collections.Generic;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridBaseStylesMap : List<GridBaseStyle>
    {
    }
}
