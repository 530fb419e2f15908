// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Chart): the kinds of chart series.
namespace Syncfusion.Windows.Forms.Chart
{
    public enum ChartSeriesType { Column }
}
