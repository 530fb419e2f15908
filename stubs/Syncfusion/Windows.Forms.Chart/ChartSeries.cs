// Stand-in for Syncfusion Essential Studio (Syncfusion.Windows.Forms.Chart): a series of a chart.
using System.Collections.Generic;

namespace Syncfusion.Windows.Forms.Chart
{
    /// <summary>The points of a category (column) series: one value per category name.</summary>
    public class ChartSeries
    {
        public ChartSeries(string name, ChartSeriesType type)
        {
            Name = name;
            Type = type;
        }

        public string Name { get; }
        public ChartSeriesType Type { get; }
        public List<ChartPoint> Points { get; } = new List<ChartPoint>();
    }
}
