/*
 * Hosts the portfolio view in a ribbon window and decides, when it closes, whether the application
 * may end. Unsaved projects cancel the close. Open scenario windows are closed first and the close
 * is deferred. Once none remain, the application is shut down.
 */
using System.ComponentModel;
using System.Linq;
using Telerik.Windows.Controls;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Interface.Utility;
using System.Windows;

namespace GaldaLor.Synergy.Program
{
    /// <summary>
    /// The main window
    /// </summary>
    public partial class MainWindowView : RadRibbonWindow
    {

          public MainWindowView()
        {
            InitializeComponent();
        }

        private void RadRibbonWindow_Closing(object sender, CancelEventArgs e)
        {
            var vm = MyPortfolioView.myPortfolioRibbonBarView.DataContext as MyPortfolioRibbonBarViewModel;

            var firstProj = vm.ProjectListViewModel.Projects.FirstOrDefault();
            if (firstProj != null)
            {
                // The unsaved-project check is made through the first project; with no projects it
                // is skipped.
                if (firstProj.DoesExistUnsavedProjects(true))
                {
                    e.Cancel = true;
                    return;
                }
            }


            var scenarioWindowManager = vm.ProjectListViewModel.ScenarioWindowOpener as ScenarioWindowFactory;
            if (scenarioWindowManager != null && scenarioWindowManager.HasOpenScenarioWindows())
            {
                //need this next bool to now close window
                scenarioWindowManager.CloseMainWindow = true;
                // The close is cancelled while scenario windows remain, and the CloseMainWindow
                // flag records that a close was requested.
                e.Cancel = true;
                if (scenarioWindowManager.WindowsList.Count > 0)
                {
                    scenarioWindowManager.CloseAll();
                }
            }

            // Reached either when no scenario windows were open or after all of them have closed.
            // Shutdown ends the application even if the close event was cancelled above.
            if (scenarioWindowManager != null && scenarioWindowManager.WindowsList.Count == 0 && scenarioWindowManager.CloseMainWindow)
            {
                //Really with a good handle, the shutdown mode setting would work.
                Application.Current.Shutdown();
            }
        }
    }

}
