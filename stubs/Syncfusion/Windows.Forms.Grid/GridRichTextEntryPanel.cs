// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the panel of a rich text cell's drop-down editor.
using System.Windows.Forms;

namespace Syncfusion.Windows.Forms.Grid
{
    public class GridRichTextEntryPanel : Panel
    {
    }
}
