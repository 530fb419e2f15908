// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): the values of a check box cell.
namespace Syncfusion.Windows.Forms.Grid
{
    public class GridCheckBoxOptions
    {
        public string CheckedValue { get; set; } = "True";
        public string UncheckedValue { get; set; } = "False";
    }
}
