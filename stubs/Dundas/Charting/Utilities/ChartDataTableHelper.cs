// Stand-in for Dundas Chart's sample utility Dundas.Charting.Utilities.ChartDataTableHelper: shows a
// table of the series' values (a row a series, a column a point) under a chart area.
using Dundas.Charting.WinControl;

namespace Dundas.Charting.Utilities
{
    public class ChartDataTableHelper
    {
        private readonly Chart chart;

        public ChartDataTableHelper(Chart chart)
        {
            this.chart = chart;
        }

        public void AddDataTable(string chartAreaName)
        {
            chart.DataTableAreas.Add(chartAreaName);
            chart.Invalidate();
        }

        public void RemoveDataTable(string chartAreaName)
        {
            chart.DataTableAreas.Remove(chartAreaName);
            chart.Invalidate();
        }
    }
}
