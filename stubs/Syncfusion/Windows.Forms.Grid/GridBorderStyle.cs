// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridBorderStyle.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridBorderStyle { None, Solid }
}
