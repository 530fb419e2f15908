/*
 * The Quick Platform Selector's window in the Windows Forms host: the WPF QPSView (in an ElementHost)
 * over a QPSViewModel. Its button bar saves the chosen platform to the plug-in's scenario and, once a
 * platform is chosen, exports the report (filled from QPSTemplate.doc) to Word or PDF.
 */
using System;
using System.Windows.Forms;
using System.Windows.Forms.Integration;
using System.Windows.Input;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.QuickPlatformSelector.Reports;
using GaldaLor.Synergy.QuickPlatformSelector.View;
using GaldaLor.Synergy.QuickPlatformSelector.ViewModel;

namespace GaldaLor.Synergy.QuickPlatformSelector
{
    public class QuickPlatformSelectorForm : SynergyForm
    {
        public const string ReportTemplate = "QPSTemplate.doc";

        public QuickPlatformSelectorForm(SynergyPlugin plugin, MyPortfolioDataRootNode mpSource) : base(plugin, mpSource)
        {
        }

        public ICommand SaveResultsCommand { get; private set; }
        public ICommand ExportToWordCommand { get; private set; }
        public ICommand ExportToPDFCommand { get; private set; }

        protected override void initializeForm()
        {
            Text = TabText = myPlugin.getPluginName();
            var viewModel = new QPSViewModel();
            var saver = new SaveQpsToStorageSystem((QuickPlatformSelectorPlugin)myPlugin, viewModel);
            SaveResultsCommand = new ComposableCommand(saver.SaveResults);
            ExportToWordCommand = new ComposableCommand(() => Export(saver, viewModel, "Word document (*.doc)|*.doc", (exporter, file) => exporter.ExportToWord(file)));
            ExportToPDFCommand = new ComposableCommand(() => Export(saver, viewModel, "PDF document (*.pdf)|*.pdf", (exporter, file) => exporter.ExportToPDF(file)));

            var view = new QPSView { DataContext = viewModel };
            view.ButtonBarView.DataContext = this;
            Controls.Add(new ElementHost { Dock = DockStyle.Fill, Child = view });
        }

        private void Export(SaveQpsToStorageSystem saver, IGatheredEverything gatherer, string filter, Func<EngineWordExporter, string, bool> export)
        {
            if (!saver.CanSaveResults)
                return;
            using (var dialog = new SaveFileDialog { Filter = filter })
                if (dialog.ShowDialog(this) == DialogResult.OK)
                    export(new EngineWordExporter(gatherer, ReportTemplate), dialog.FileName);
        }
    }
}
