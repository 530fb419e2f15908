// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridShowButtons.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridShowButtons { Hide, Show }
}
