/*
 * Ties a ScenarioModel to the storage systems analysed under it. Both references are fixed at
 * construction; the collection starts empty and callers add systems to it.
 */
using System.Collections.ObjectModel;
using System.Diagnostics.CodeAnalysis;

using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.SEA.Model
{
    public class SEAModel
    {
        public ScenarioModel ScenarioModel { get; private set; }

        public ObservableCollection<StorageSystem> StorageSystems { get; private set; }

        public SEAModel(ScenarioModel scenModel)
        {
            this.ScenarioModel = scenModel;

            this.StorageSystems = new ObservableCollection<StorageSystem>();
        }
    }
}
