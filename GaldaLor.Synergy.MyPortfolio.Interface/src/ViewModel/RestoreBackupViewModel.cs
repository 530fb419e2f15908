/*
 * Backs the scenario recovery dialog that RestoreBackupFile opens for each backup worth offering.
 * Restore copies the backup over the scenario's file (after the user agrees to overwrite it),
 * deletes the backup and saves the portfolio with the scenario's new update time. A backup whose
 * scenario has no file in the portfolio, or belongs to no scenario, can't be restored: the user is
 * told so and the backup stays. Discard deletes the backup. Either button closes the dialog.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Interface.Properties;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    public class RestoreBackupViewModel
    {
        private readonly ScenarioMetadata scenario;
        private readonly string backupFile;
        private readonly ProjectsListViewModel projectsListViewModel;
        private readonly IStoreNamedFiles storage;

        public RestoreBackupViewModel(ScenarioMetadata scenario, string backupFile, ProjectsListViewModel projectsListViewModel, IStoreNamedFiles storage)
        {
            this.scenario = scenario;
            this.backupFile = backupFile;
            this.projectsListViewModel = projectsListViewModel;
            this.storage = storage;
            RestoreCommand = new ComposableCommand(Restore);
            DiscardCommand = new ComposableCommand(Discard);
        }

        public string Message
        {
            get
            {
                return string.Format("A backup of scenario \"{0}\" was saved on {1}, after the scenario was last saved. Restore the scenario from it, or discard the backup?",
                                     scenario != null ? scenario.Name : Path.GetFileName(backupFile), File.GetLastWriteTime(backupFile));
            }
        }

        public ComposableCommand CloseDialogBox { get; set; }
        public ComposableCommand RestoreCommand { get; private set; }
        public ComposableCommand DiscardCommand { get; private set; }

        /// <summary>
        /// The scenario's own file in the portfolio folder, or null when there is none.
        /// </summary>
        public string ScenarioFile
        {
            get { return scenario == null ? null : storage.GetFileNames(false).FirstOrDefault(fileName => fileName.Contains(scenario.GUID)); }
        }

        private void Restore()
        {
            string scenarioFile = ScenarioFile;
            if (scenarioFile == null)
            {
                MessageBox.Show(string.Format(Properties.Resources.RestoreNonExistingScenarioMsg, Path.GetFileName(backupFile)), "Scenario Recovery", MessageBoxButton.OK, MessageBoxImage.Information);
            }
            else if (MessageBox.Show(string.Format(Properties.Resources.RestoreExistingScenarioMsg, scenarioFile), "Scenario Recovery", MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes)
            {
                RestoreOverScenarioFile(scenarioFile);
            }
            Close();
        }

        public void RestoreOverScenarioFile(string scenarioFile)
        {
            storage.SaveToFile(Path.GetFileName(scenarioFile), storage.LoadFromFile(backupFile), false);
            File.Delete(backupFile);
            scenario.LastUpdatedDate = DateTime.Now;
            projectsListViewModel.PersistAll();
        }

        private void Discard()
        {
            File.Delete(backupFile);
            Close();
        }

        private void Close()
        {
            if (CloseDialogBox != null)
            {
                CloseDialogBox.Execute(null);
            }
        }
    }
}
