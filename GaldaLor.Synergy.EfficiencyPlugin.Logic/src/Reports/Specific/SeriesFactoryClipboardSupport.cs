/*
 * Produces tab-separated text for one chart so it can be pasted into a spreadsheet. The text has a
 * name line, a title line, a header row of point labels, and one row per series. The builder does
 * all the work in its constructor, and ToString only returns the collected text.
 */
using System.Linq;
using System.Text;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public static class SeriesFactoryClipboardSupport
    {
        public static string GetClipboardTextForExcel(this ISeriesFactory graph, EfficiencyEngine engine)
        {
            return new ExcelClipboardTextBuilder(graph, engine).ToString();
        }

        public class ExcelClipboardTextBuilder
        {
            public ExcelClipboardTextBuilder(ISeriesFactory graph, EfficiencyEngine engine)
            {
                sb = new StringBuilder();
                this.graph = graph;
                this.engine = engine;
                BuildClipboardText();
            }

            public override string ToString()
            {
                return sb.ToString();
            }

            void BuildClipboardText()
            {
                AppendRowsForGraphInformation();
                AppendRowsForLabelsAndPoints();
            }

            void AppendRowsForGraphInformation()
            {
                AppendFormattedLine("Name:\t{0}", graph.Name);
                AppendFormattedLine("Title:\t{0}", graph.Title);
            }

            void AppendRowsForLabelsAndPoints()
            {
                var seriesDefinitions = graph.GetSeries(this.engine);

                // Labels come from the first series only and head every column; with no series,
                // only the name and title lines are written.
                if (!seriesDefinitions.Any())
                {
                    return;
                }
                var dummySeries = seriesDefinitions.Take(1).First();
                AppendSeriesLabelsRow(dummySeries);
                foreach (var series in seriesDefinitions)
                {
                    AppendSeriesRow(series);
                }
            }

            void AppendSeriesLabelsRow(SeriesDefinition series)
            {
                // The leading tab plus the tab before each label leave two empty cells, so the
                // labels sit above the point columns after the name and group columns.
                sb.Append("\t");
                foreach (string label in series.Labels)
                {
                    sb.AppendFormat("\t{0}", label);
                }
                sb.AppendLine();
            }

            void AppendSeriesRow(SeriesDefinition series)
            {
                // Example: series Raw in group A with points 1500 and 2000 gives Raw, A, 1,500 and
                // 2,000 separated by tabs in an English culture; n0 rounds away decimals.
                sb.AppendFormat("{0}\t{1}", series.Name, series.Group);
                foreach (decimal point in series.Points)
                {
                    sb.AppendFormat("\t{0:n0}", point);
                }
                sb.AppendLine();
            }

            void AppendFormattedLine(string format, params object[] args)
            {
                sb.AppendLine(string.Format(format, args));
            }

            private StringBuilder sb;
            private ISeriesFactory graph;
            private EfficiencyEngine engine;
        }
    }
}
