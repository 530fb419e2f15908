// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Tools): what text a ProgressBarAdv shows.
namespace Syncfusion.Windows.Forms.Tools
{
    public enum ProgressBarTextStyles { None, Percentage, Custom }
}
