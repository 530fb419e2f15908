/*
 * Describes one stacked series by name, group, values and axis labels, and turns it into a chart
 * Series with each value paired with its label in order.
 */
using System.Collections.Generic;
using Dundas.Charting.WinControl;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public class SeriesDefinition
    {
        public string Name { get; set; }

        public string Group { get; set; }

        public IEnumerable<decimal> Points { get; set; }
        public IEnumerable<string> Labels { get; set; }

        public Series SeriesFactory { get; set; }

        /// <summary>
        /// When SeriesFactory is set, points go onto that series as it is, without MakeStacked
        /// applied. Pairing stops at the shorter of Points and Labels, so three values with two
        /// labels add two points.
        /// </summary>
        public Series CreateSeries()
        {
            Series series = ChartHelper.MakeStacked(new Series(Name), Group);
            Series creator = this.SeriesFactory ?? series;

            var e = this.Points.GetEnumerator();
            var e2 = this.Labels.GetEnumerator();

            int index = 0;

            while (e.MoveNext() && e2.MoveNext())
            {
                creator.Points.AddY(e.Current);
                creator.Points[index].AxisLabel = e2.Current;
                index++;
            }

            return creator;
        }
    }
}
