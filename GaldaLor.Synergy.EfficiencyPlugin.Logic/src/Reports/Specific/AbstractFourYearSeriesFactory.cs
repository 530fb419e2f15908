/*
 * Serves as the base for chart series factories that plot values per year, and subclasses supply
 * the series through GetSeries. By default it covers years 0 to 3, labelled Now, EOY1, EOY2 and
 * EOY3.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    /// <summary>
    /// An abstract series factory for series of the form X_eoy0, Y_eoy1, Z_eoy2 and X_eoy3, Y_eoy3, Z_eoy3.  By default the series
    /// consist of four values.
    /// </summary>
    public abstract class AbstractFourYearSeriesFactory : ISeriesFactory
    {
        /// <summary>
        /// Fills Name and Title with "not set", and the chained constructor sets ChartIndex to
        /// Other.
        /// </summary>
        public AbstractFourYearSeriesFactory()
            : this("not set", "not set")
        {
        }

        public AbstractFourYearSeriesFactory(string name, string title)
        {
            this.Name = name;
            this.Title = title;
            // Labels line up with Years by position, so a subclass that replaces Years must also
            // replace Labels with an array of the same length.
            this.Years = new int[] { 0, 1, 2, 3 };
            this.Labels = new string[] { "Now", "EOY1", "EOY2", "EOY3" };
            this.ChartIndex = ISeriesChartIndex.Other;
        }

        public AbstractFourYearSeriesFactory(string name, string title, ISeriesChartIndex chartIndex)
            : this(name, title)
        {
            this.ChartIndex = chartIndex;
        }

        public virtual string Name
        {
            get;
            set;
        }

        public virtual string Title
        {
            get;
            set;
        }

        public virtual ISeriesChartIndex ChartIndex
        {
            get;
            set;
        }

        public virtual int[] Years
        {
            get;
            set;
        }

        public virtual string[] Labels
        {
            get;
            set;
        }

        public abstract IEnumerable<SeriesDefinition> GetSeries(EfficiencyEngine engine);

        /// <summary>
        /// Returns Name, so a factory shows its name wherever it is turned into text.
        /// </summary>
        public override string ToString()
        {
            return this.Name;
        }
    }
}
