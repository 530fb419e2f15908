// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridShowCurrentCellBorder.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridShowCurrentCellBorder { None, SolidColor, SolidHorzLine, GrayWhenLostFocus }
}
