// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the theme a control is drawn in.
namespace Syncfusion.Windows.Forms
{
    public enum VisualStyle { Office2003, Office2007 }
}
