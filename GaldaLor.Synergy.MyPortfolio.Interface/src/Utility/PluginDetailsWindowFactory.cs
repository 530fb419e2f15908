/*
 * Opens the tool-details dialog: a view bound to a PluginDetailsViewModel built from the given
 * plugin collection, sized to half the work area (960 by 520 for a 1920 by 1040 work area), and
 * shown through a DialogBox owned by the given window.
 */
using GaldaLor.Synergy.Common.Utility;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.Plugin;
using GaldaLor.Synergy.Resources;
using System.Windows;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public class PluginDetailsWindowFactory
    {
        public static void ShowWindow(Window owner, ICollectPlugins pluginCollector)
        {
            var viewModel = new PluginDetailsViewModel(pluginCollector);
            var view = new PluginDetailsView();

            view.DataContext = viewModel;
            view.Width = SystemParameters.WorkArea.Width * .5;
            view.Height = SystemParameters.WorkArea.Height * .5;
            var box = new DialogBox();
            box.Show(view, "Tool Details - GaldaLor Synergy", Icons.GaldaLorIcon, owner, false);
        }
    }
}
