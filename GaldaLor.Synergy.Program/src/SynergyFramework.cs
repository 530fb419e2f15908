/*
 * Exposes metrics logging and two portfolio actions to other code. The actions find the projects
 * list view model through the current main window, so that window must already be a MainWindowView
 * that has been shown.
 */
using System.Windows;
using GaldaLor.Synergy.BootStrap;
using GaldaLor.Synergy.Common;
using GaldaLor.Synergy.Metrics;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;

namespace GaldaLor.Synergy.Program
{
    public class SynergyFramework : ISynergyFramework
    {
        #region ISynergyFramework Members

        public void LogMetrics(string id, int code, int subCode, string data)
        {

            SynergyMetricsLog.Instance.Log(id, code, subCode, data);
        }

        public void ImportZipFile(string fileName)
        {

            // The view model is reached through the DataContext that the main window factory set
            // on the projects list view.
            var vm = ((MainWindowView)Application.Current.MainWindow).MyPortfolioView.ProjectSearchAddAndListView.ProjectsListView.DataContext as ProjectsListViewModel;

            vm.CheckForPasswordAndUnzip(fileName);


        }

        public void CheckForScenarioBackup()
        {
            var vm = ((MainWindowView)Application.Current.MainWindow).MyPortfolioView.ProjectSearchAddAndListView.ProjectsListView.DataContext as ProjectsListViewModel;
            vm.CheckForScenarioBackup();
        }

        #endregion ISynergyFramework Members
    }
}
