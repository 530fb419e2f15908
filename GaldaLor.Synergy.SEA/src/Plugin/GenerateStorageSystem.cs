/*
 * Builds one storage system record per controller row of an imported portable model and exposes
 * the records as an observable collection for binding. Each record gets the volumes, aggregates,
 * disks and licenses whose controller's imported system ID matches. All work happens in the
 * constructor, so the collection is complete once construction returns.
 */
using Synergy.AsupFetch;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.SEA.Plugin
{
    public class GenerateStorageSystem
    {
        private PortableModel Model { get; set; }

        public
        GenerateStorageSystem( PortableModel source, IEnumerable<AsupMetaData> asupMetaData)
        {
            this.Model = source;

            StorageSystems = new ObservableCollection<Model.StorageSystem>();

            foreach (PortableModel.ControllerRow controller in Model.Controller)
            {
                // Every controller takes its GenerationDate from the first metadata entry, and
                // First throws if asupMetaData is empty.
                Model.StorageSystem currentStorageSystem = new Model.StorageSystem
                {
                    HostName = controller.Name,
                    SystemId = controller.ImportedSystemID,
                    SerialNumber = controller.ImportedSerialNumber,
                    Version = controller.StorageSystemRow.ImportedOperatingSystemVersion,
                    Model = controller.StorageSystemRow.ImportedModel,
                    GenerationDate = asupMetaData.First( ).GenerationDate
                };

                // Rows are matched by ImportedSystemID value rather than by row reference, so
                // controllers that share an ID each receive both sets of rows.
                currentStorageSystem.CreateVolumes(Model.Volume.Where(vol => vol.ControllerRow.ImportedSystemID.Equals(controller.ImportedSystemID)));
                currentStorageSystem.CreateAggregates(Model.Aggregate.Where(aggr => aggr.ControllerRow.ImportedSystemID.Equals(controller.ImportedSystemID)));
                // Disks may lack a controller row, and the null check skips those disks instead of
                // throwing.
                currentStorageSystem.PopulateDiskDetails(Model.DiskDrive.Where(disk => disk.ControllerRow != null && disk.ControllerRow.ImportedSystemID.Equals(controller.ImportedSystemID)));

                if (!controller.IsCommaDelimitedLicensesNull( ) )
                    currentStorageSystem.PopulateLicenses( controller.CommaDelimitedLicenses);

                StorageSystems.Add(currentStorageSystem);
            }
        }

        public ObservableCollection<Model.StorageSystem> StorageSystems { get; set; }
    }
}
