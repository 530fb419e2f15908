/*
 * Shows the model's storage systems in a grid and removes them through a command.
 * DeleteStorageSystem routes its parameter to DeleteStorageSystemButtonPressed, which removes the
 * item when it is a StorageSystem. Once the collection is empty, it calls
 * DisableGenerateReportButton if one is set. The grid reads the model's own ObservableCollection,
 * so removals appear without extra notification.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.SEA.Model;

namespace GaldaLor.Synergy.SEA.ViewModel
{
    [AutoNotifyPropertyChanged]
    public class StorageSystemGridViewModel
    {
        private SEAModel SEAModel { get; set; }

        public Project Project { get; set; }
        public ScenarioMetadata Scenario { get; set; }
        public Action DisableGenerateReportButton{ get; set; }
        public ComposableCommand DeleteStorageSystem { get; private set; }

        public ObservableCollection<StorageSystem> StorageSystems
        { get { return SEAModel.StorageSystems; } }

        public StorageSystemGridViewModel(SEAModel seaModel, Project project, ScenarioMetadata scenarioMetadata)
        {
            SEAModel = seaModel;
            Project = project;
            Scenario = scenarioMetadata;
            DeleteStorageSystem = new ComposableCommand(DeleteStorageSystemButtonPressed);
        }

        public void DeleteStorageSystemButtonPressed(object itemToDelete)
        {
            StorageSystem storageSystem = itemToDelete as StorageSystem;
            if (storageSystem != null) SEAModel.StorageSystems.Remove(storageSystem);

            // The empty check runs even when nothing was removed, so a non-StorageSystem argument
            // against an already empty collection still disables the button.
            if (SEAModel.StorageSystems.Count.Equals(0) && DisableGenerateReportButton!=null)
            { DisableGenerateReportButton.Invoke(); }
        }
    }
}
