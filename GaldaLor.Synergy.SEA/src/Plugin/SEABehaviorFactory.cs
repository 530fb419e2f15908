/*
 * Wires a new view to a fresh model and its view models, assigns the add and generate-report
 * commands, then keeps the view and model in static properties. The button callbacks read that
 * static view, so they need WireAndReturnView to have run first. Each callback first points the
 * static view at the view it was wired with. Report generation reads the customer name and cost
 * figures directly from the view's text boxes.
 */
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.SEA.Model;
using GaldaLor.Synergy.SEA.View;
using GaldaLor.Synergy.SEA.ViewModel;

namespace GaldaLor.Synergy.SEA.Plugin
{
    public static class SEABehaviorFactory
    {
        private static SEAView SEAMainView { get; set; }

        private static SEAModel Model { get; set; }

        public static void 
        WireAndReturnView(SEAView mainView, SEAPlugin myPlugin, ScenarioModel scenarioModel, Project project, ScenarioMetadata scenarioMetadata)
        {
            SEAModel seaModel =  new Model.SEAModel(scenarioModel) ;
            mainView.DataContext = seaModel;

            // The grid view model only gets a callback that disables the report button, while the
            // report options view model gets one that can set either state.
            StorageSystemGridViewModel storageSystemViewModel =  new StorageSystemGridViewModel( seaModel, project, scenarioMetadata)
            {
                DisableGenerateReportButton = () => { SEAMainView = mainView; DisableGenerateReportButton(); }
            };

            mainView.StorageSystemView.DataContext = storageSystemViewModel;
            ReportOptionsViewModel reportViewModel = new ReportOptionsViewModel( ){ EnableDisableGenerateReportButton = enable => { SEAMainView = mainView; EnableDisableGenerateReportButton(enable); } };
            mainView.ReportOptionsView.DataContext = reportViewModel;

            mainView.StorageSystemView.AddStorageSystemButton.Command = new AddStorageSystemCommand( mainView, seaModel).AddStorageSystem ;
            mainView.ButtonBarView.GenerateReportButton.Command = new ComposableCommand( () => { SEAMainView = mainView; GenerateReportCommand(); } );
            
            // The static view is assigned after the commands are attached, and the callbacks only
            // dereference it when they run.
            SEAMainView = mainView;
            Model = seaModel;
        }

        private static
        void DisableGenerateReportButton( )
        {
            EnableDisableGenerateReportButton( false );
        }

        private static
        void EnableDisableGenerateReportButton(bool enable )
        {
            SEAMainView.ButtonBarView.GenerateReportButton.IsEnabled = enable ;
        }

        private static void GenerateReportCommand()
        {
            // TryParse leaves these at zero when the text is blank or not a number, so invalid
            // cost fields produce a zero-cost report rather than an error.
            double costOfKiloWattsAmount = 0;   
            double costOfThermAmount = 0;   
            string customerName = SEAMainView.CustomerInformationView.CustomerNameTextBox.Text;
            double.TryParse(SEAMainView.ReportOptionsView.CostOfThermTextBox.Text, out costOfThermAmount);
            double.TryParse(SEAMainView.ReportOptionsView.CostOfKiloWattsTextBox.Text, out costOfKiloWattsAmount);
            var storageSystemViewModel = SEAMainView.StorageSystemView.DataContext as StorageSystemGridViewModel;

            // The report is constructed only for its effect, and the instance is not kept.
            new GenerateReport(storageSystemViewModel.StorageSystems, costOfKiloWattsAmount, costOfThermAmount, customerName, storageSystemViewModel.Project, storageSystemViewModel.Scenario);
        }
    }
}
