// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridDirectionType.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridDirectionType { Up, Down, Left, Right }
}
