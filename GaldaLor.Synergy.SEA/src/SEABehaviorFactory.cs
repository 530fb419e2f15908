/*
 * Connects a new view to one efficiency model built from the scenario. That model is shared by the
 * data context, the grid's view model and both commands, so the systems added by import are the
 * ones the report command searches.
 */
namespace GaldaLor.Synergy.SEA
{
    using System.Windows;
    using System.Windows.Controls;

    using GaldaLor.Synergy.Model.Things;
    using GaldaLor.Synergy.Plugin;
    using GaldaLor.Synergy.SEA.PlugIn;
    using GaldaLor.Synergy.SEA.Model;
    using GaldaLor.Synergy.SEA.ViewModel;

    public static class SEABehaviorFactory
    {
        /// <summary>
        /// Works on the given view in place and returns nothing.
        /// </summary>
        public static void WireAndReturnView(View.SEAView mainView, SEAPlugin myPlugin, ScenarioModel scenarioModel)
        {
            SEAModel seaModel = new SEAModel(scenarioModel);
            //Feed model into view
            mainView.DataContext = seaModel;
            mainView.StorageSystemView.DataContext = new StorageSystemGridViewModel(seaModel);

            //property controlling the command behaviour
            mainView.StorageSystemView.AddStorageSystemButton.Command = new AddStorageSystemCommand(mainView, seaModel);

            mainView.ButtonBarView.GenerateReportButton.Command = new GenerateReportCommand(mainView, seaModel);

        }
    }
}
