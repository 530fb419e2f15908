// Stand-in for Dundas Chart for Windows Forms: how a series is drawn (Series.Type; Series.ChartType is its name).
namespace Dundas.Charting.WinControl
{
    public enum SeriesChartType { Column, StackedColumn, StackedBar100, Pie, Doughnut }
}
