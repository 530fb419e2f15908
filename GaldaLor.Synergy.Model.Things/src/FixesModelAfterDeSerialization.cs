/*
 * Relinks a scenario after it is reloaded. Fix first points every BelongsToScenario item back at
 * the given ScenarioModel. It then finds each storage system, shelf and drive in the catalogue,
 * using the stored DM ids. That catalogue is the one LazyDataManagerLoader gave when the fixer was
 * built.
 */
using System;
using System.Linq;
using GaldaLor.Synergy.Data;

namespace GaldaLor.Synergy.Model.Things
{
    public class FixesModelAfterDeSerialization
    {
        private readonly ScenarioModel model;
        private readonly DM data;

        public FixesModelAfterDeSerialization(ScenarioModel model)
        {
            this.model = model;
            this.data = LazyDataManagerLoader.DataManager;
        }

        public void Fix()
        {
            ForEach<BelongsToScenario>(FixModelMembership);
            // Each call picks the FixDataManagerReferences overload that matches T.
            // SingleOrDefault leaves the reference null when no catalogue row matches and throws
            // InvalidOperationException when several rows match.
            ForEach<StorageSystem>(FixDataManagerReferences);
            ForEach<Shelf>(FixDataManagerReferences);
            ForEach<Drive>(FixDataManagerReferences);
        }

        private void ForEach<T>(Action<T> action) where T:BelongsToScenario
        {
            // ToList copies the matches first, so the actions run over a fixed snapshot of the
            // model's items.
            model.OfType<T>().ToList().ForEach(action);
        }

        private void FixModelMembership(BelongsToScenario member)
        {
            member.Model = model;
        }

        private void FixDataManagerReferences(StorageSystem storageSystem)
        {
            storageSystem.BoundPlatformIfKnown = data.BoundPlatformOS.Where(bpos => bpos.OSId == storageSystem.DM_OSId && bpos.PlatformModelId == storageSystem.DM_PlatformModelId).SingleOrDefault();
        }

        private void FixDataManagerReferences(Drive drive)
        {
            drive.PhysicalModelIfKnown = data.Drive.Where(d => d.DriveId == drive.DM_DriveId).SingleOrDefault();
        }

        private void FixDataManagerReferences(Shelf shelf)
        {
            shelf.ShelfModelIfKnown = data.Shelf.Where(s => s.ShelfId == shelf.DM_ShelfId).SingleOrDefault();
        }
    }
}
