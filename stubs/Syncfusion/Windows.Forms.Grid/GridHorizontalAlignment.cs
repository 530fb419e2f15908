// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridHorizontalAlignment.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridHorizontalAlignment { Left, Center, Right }
}
