// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms): the theme a control is drawn in.
namespace Syncfusion.Windows.Forms
{
    public enum VisualStyle { Default, Office2003, Office2007 }
}
