// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Grid): values of GridDropDownStyle.
namespace Syncfusion.Windows.Forms.Grid
{
    public enum GridDropDownStyle { Editable, Exclusive }
}
