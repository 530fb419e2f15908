/*
 * Redraws chart1 from an ISeriesFactory and the efficiency engine, or from fixed sample data when
 * either is missing. ConsumeNewSiteHardware is the single refresh path and runs on load, when
 * SeriesFactory or the engine is assigned, and when the engine's Results change. Each refresh
 * removes the per-area data tables, rebuilds the series, recalculates, recolors and re-adds the
 * tables. The helper behind those tables is created once and reused.
 */
using System;
using System.Linq;
using Dundas.Charting.Utilities;
using Dundas.Charting.WinControl;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls
{
    public partial class SeriesFactoryChartControl : UserControlConsumingEfficiencyEngine
    {
        public SeriesFactoryChartControl() : this(null) { }

        /// <summary>
        /// InitializeComponent must come first, because the SeriesFactory setter immediately
        /// refreshes chart1.
        /// </summary>
        public SeriesFactoryChartControl(ISeriesFactory factory)
        {
            InitializeComponent();
            SeriesFactory = factory;
        }

        private ISeriesFactory factory;

        public ISeriesFactory SeriesFactory { get { return factory; }
            set
            { factory = value; ConsumeNewSiteHardware(); }
        }

        /// <summary>
        /// Reads and writes the first chart title, which InitializeComponent adds.
        /// </summary>
        public string Title { get { return chart1.Titles[0].Text; }
            set { chart1.Titles[0].Text = value; }
        }

        private ChartDataTableHelper helper;

        /// <summary>
        /// Data tables are removed before the series are cleared and re-added only after the new
        /// series and colors are in place, so each table matches the current series; pie charts
        /// also get the custom palette set explicitly.
        /// </summary>
        public override void ConsumeNewSiteHardware()
        {
            CreateTableHelper();
            RemoveDataTables();
            chart1.Series.Clear();

            if (EfficiencyEngine != null && SeriesFactory != null) { LoadGraphWithData(); }
            else { LoadGraphWithExampleData(); }

            if(chart1.ChartAreas.Count > 0) { chart1.ChartAreas[0].ReCalc(); }

            GaldaLor.Synergy.EfficiencyPlugin.Reporting.ChartHelper.ApplyGaldaLorColors(chart1.Series);
            if (chart1.Series.Count > 0 && chart1.Series[0].Type == SeriesChartType.Pie)
            { chart1.PaletteCustomColors = GaldaLor.Synergy.EfficiencyPlugin.Reporting.ChartHelper.YieldGaldaLorColors().ToArray(); }

            AddDataTables();
        }

        /// <summary>
        /// If loading throws NullReferenceException the series are cleared, leaving an empty chart
        /// under the previous title, since Title is only set after a successful load.
        /// </summary>
        public void LoadGraphWithData()
        {
            try
            {
                EfficiencySpecificChartHelper.LoadViaSeriesFactory(
                    chart1, SeriesFactory, EfficiencyEngine); Title = SeriesFactory.Title;
            }
            catch(NullReferenceException) { chart1.Series.Clear(); }
        }

        /// <summary>
        /// Two stacked groups hold two series each with two points; the first column stacks 12 and
        /// 48 to 60 in one group and 6 and 12 to 18 in the other, and labels set on the first
        /// series' points name both x positions.
        /// </summary>
        public void LoadGraphWithExampleData()
        {
            Title = "(Example Chart)";

            Series newSeries = ChartHelper.MakeStackedColumnSeries(
                Resources.SeriesFactoryChart_ThemFC, Resources.SeriesFactoryChart_Them);
            newSeries.Points.AddY(12.0); newSeries.Points.AddY(24.0);

            Series secondSeries = ChartHelper.MakeStackedColumnSeries(
                Resources.SeriesFactoryChart_ThemSATA, Resources.SeriesFactoryChart_Them);
            secondSeries.Points.AddY(48.0); secondSeries.Points.AddY(96.0);

            Series thirdSeries = ChartHelper.MakeStackedColumnSeries(
                Resources.SeriesFactoryChart_UsFC, Resources.SeriesFactoryChart_Us);
            thirdSeries.Points.AddY(6.0); thirdSeries.Points.AddY(12.0);

            Series fourthSeries = ChartHelper.MakeStackedColumnSeries(
                Resources.SeriesFactoryChart_UsSATA, Resources.SeriesFactoryChart_Us);
            fourthSeries.Points.AddY(12.0); fourthSeries.Points.AddY(24.0);

            chart1.Series.Clear();
            chart1.Series.Add(newSeries); chart1.Series.Add(secondSeries);
            chart1.Series.Add(thirdSeries); chart1.Series.Add(fourthSeries);

            newSeries.Points[0].AxisLabel = Resources.SeriesFactoryChart_Now;
            newSeries.Points[1].AxisLabel = Resources.SeriesFactoryChart_EOY1;
        }

        private void Control_Load(object sender, EventArgs e)
        {
            ConsumeNewSiteHardware();
        }

        /// <summary>
        /// Created on the first refresh and bound to chart1 for the life of the control.
        /// </summary>
        private void CreateTableHelper()
        {
            if (helper == null) { helper = new ChartDataTableHelper(chart1); }
        }

        private void RemoveDataTables() {
            foreach (ChartArea area in chart1.ChartAreas) {
                helper.RemoveDataTable(area.Name); } }

        private void AddDataTables() {
            foreach (ChartArea area in chart1.ChartAreas) {
                helper.AddDataTable(area.Name); } }
    }
}
