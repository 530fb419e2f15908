/*
 * The workbench's graphs: one chart for each automatic series factory, in their order, each drawn
 * from the engine's results. A chart's menu copies its data as tab-separated text for a spreadsheet.
 */
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
    public class GraphsWorkbenchPanel : UserControl
    {
        private readonly FlowLayoutPanel charts = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true };
        private EfficiencyEngine engine;

        public GraphsWorkbenchPanel()
        {
            Controls.Add(charts);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public EfficiencyEngine EfficiencyEngine
        {
            get { return engine; }
            set
            {
                engine = value;
                charts.Controls.Clear();
                foreach (var factory in SeriesFactoryFinder.FindSortedAutomaticSeriesFactories())
                {
                    var chart = new SeriesFactoryChartControl(factory) { EfficiencyEngine = value, Width = 600, Height = 450 };
                    var menu = new ContextMenuStrip();
                    menu.Items.Add("Copy data (tab-separated)", null, (s, e) => Clipboard.SetText(factory.GetClipboardTextForExcel(engine)));
                    chart.ContextMenuStrip = menu;
                    charts.Controls.Add(chart);
                }
            }
        }
    }
}
