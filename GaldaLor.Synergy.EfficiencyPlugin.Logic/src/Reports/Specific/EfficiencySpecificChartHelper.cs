/*
 * Adds one chart series per definition that the factory yields for the engine, in yielded order,
 * and calls ChartHelper.FixChartAreas only after every series is in the chart.
 */
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public static class EfficiencySpecificChartHelper
    {
        public static void LoadViaSeriesFactory(this Dundas.Charting.WinControl.Chart chart, ISeriesFactory factory, EfficiencyEngine engine)
        {
            foreach (SeriesDefinition seriesDefinition in factory.GetSeries(engine))
            {
                chart.Series.Add(seriesDefinition.CreateSeries());
            }

            ChartHelper.FixChartAreas(chart);
        }
    }
}
