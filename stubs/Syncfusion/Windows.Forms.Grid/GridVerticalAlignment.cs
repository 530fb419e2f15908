// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridVerticalAlignment.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridVerticalAlignment { Top, Middle, Bottom }
}
