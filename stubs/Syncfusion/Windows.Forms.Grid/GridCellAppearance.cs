// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridCellAppearance.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridCellAppearance { Flat, Sunken }
}
