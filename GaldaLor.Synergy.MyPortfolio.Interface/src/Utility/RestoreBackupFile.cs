/*
 * Looks for scenario backups worth restoring and asks the user about each one. CheckForBackup
 * first walks every scenario of every project and offers the newest backup file written after that
 * scenario's last update. It then takes the backup files that match no known scenario, groups them
 * by name, and offers the newest file of each group. Every offer opens its own recovery dialog
 * with a fresh RestoreBackupViewModel.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using GaldaLor.Synergy.MyPortfolio.Interface.View;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.MyPortfolio.Model.Saver;
using GaldaLor.Synergy.Resources;
using GaldaLor.Synergy.Common.Utility;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public class RestoreBackupFile
    {
        ProjectsListViewModel projectsListViewModel;
        IStoreNamedFiles storage;
        RestoreBackupViewModel restoreBackupViewModel;
        public RestoreBackupFile(ProjectsListViewModel projectsListViewModel, IStoreNamedFiles storage)
        {
            this.projectsListViewModel = projectsListViewModel;
            this.storage = storage;
        }

        public void CheckForBackup()
        {
            CheckBackupForExistigScenarios();
            CheckBackupForNonExistingScenarios();
        }

        private void CheckBackupForExistigScenarios()
        {
            Scenarios.ToList().ForEach(scenario =>
            {
                CheckLastUpdatedTimeForEachScenarioIfBackupExists(scenario);
            });
        }

        private void CheckLastUpdatedTimeForEachScenarioIfBackupExists(ScenarioMetadata scenario)
        {
            // A backup belongs to a scenario when its file name contains the scenario's GUID.
            var backupScenariosFileNames = storage.GetFileNames(true).Where(fileName => fileName.Contains(scenario.GUID));

            if (backupScenariosFileNames != null && backupScenariosFileNames.Count() > 0)
            {
                // Example: with a last update at 10:00 and backups written at 09:00, 11:00 and
                // 12:00, the filter leaves 12:00 then 11:00, so only the 12:00 file is offered. If
                // no backup is newer than 10:00, no dialog opens.
                var backupFile = backupScenariosFileNames.OrderByDescending(file => (File.GetLastWriteTime(file))).
                                        Where(file => (File.GetLastWriteTime(file) > scenario.LastUpdatedDate)).FirstOrDefault();
                if (backupFile != null)
                {
                    PromptTheUserInCaseValidBackupFound(scenario, backupFile);
                }
            }
        }

        private void CheckBackupForNonExistingScenarios()
        {
            List<string> scenarioBackupFiles = new List<string>();
            // Scenarios is re-read on every access, so this pass compares against the repository
            // as it stands after the first pass.
            storage.GetFileNames(true).ToList().ForEach(backupFile =>
            {
                var existingScenario = Scenarios.Where(scenario => backupFile.Contains(scenario.GUID)).FirstOrDefault();
                if (existingScenario == null)
                {
                    scenarioBackupFiles.Add(backupFile);
                }
            });

            if (scenarioBackupFiles != null && scenarioBackupFiles.Count() > 0)
            {
                CheckforLastUpdatedTimeInTheBackupFiles(scenarioBackupFiles);
            }
        }


        /// <summary>
        /// Check the backup file name and a file name and see if the names are same of its a seperate scenario
        /// </summary>
        /// <param name="scenarioBackupFiles"></param>
        private void CheckforLastUpdatedTimeInTheBackupFiles(IEnumerable<string> scenarioBackupFiles)
        {
            // Files are grouped by the part of the name before ".scn", so "Plan.scn.1" and
            // "Plan.scn.2" form one group and only the newer one is offered. A name lacking ".scn"
            // makes IndexOf return -1 and Substring throw ArgumentOutOfRangeException.
            var scenarios = scenarioBackupFiles.GroupBy(fileName => (fileName.Substring(0, fileName.IndexOf(".scn"))));
            scenarios.ToList().ForEach(backupFiles =>
                {
                    string latestBackupFile = backupFiles.OrderByDescending(file => (File.GetLastWriteTime(file))).FirstOrDefault();
                    if (latestBackupFile != null)
                    {
                        // No date check applies here, and the scenario is null because no known
                        // scenario matches these files.
                        PromptTheUserInCaseValidBackupFound(null, latestBackupFile);
                    }
                });
        }

        private void PromptTheUserInCaseValidBackupFound(ScenarioMetadata scenario, string backupFile)
        {
            var window = new RestoreBackupView();
            // The field holds only the most recent view model; each prompt replaces it.
            restoreBackupViewModel = new RestoreBackupViewModel(scenario, backupFile, projectsListViewModel, storage);
            window.DataContext = restoreBackupViewModel;
            var box = new DialogBox();
            box.HideClose = true; // User must pick one of the options
            // This gives the view model its way to close the dialog, since the close button is
            // hidden.
            restoreBackupViewModel.CloseDialogBox = new Core.ViewModelSupport.ComposableCommand(box.Close);
            box.Show(window, "GaldaLor Synergy Scenario Recovery", Icons.GaldaLorIcon, System.Windows.Application.Current.MainWindow, false);
        }

        private IEnumerable<ScenarioMetadata> Scenarios
        {
            get
            {
                return projectsListViewModel.ProjectsRepository.Projects.SelectMany(project => project.Scenarios);
            }
        }
    }
}
