/*
 * Builds and checks groups of a storage system's shelves, where a group is all shelves that share
 * one shelf model and one drive model, keyed by BoundedShelfDrive.
 * DeriveShelfGroupFromShelvesAndDrives reads existing shelves into groups. AddEmbeddedDrives and
 * AddExternalShelfAndDrives create shelves and drives first and only then may fill the system with
 * aggregates, so the drives exist before the aggregate builder runs. The IsBoundPlatformSupport
 * methods test whether a platform's shelf and drive lists cover each group.
 */
#region

using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.CommonMath;
using static GaldaLor.Synergy.Data.DM;
using GaldaLor.Synergy.Model.Building;
using GaldaLor.Synergy.Model.Things;

#endregion

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class StorageSystemShelfGroupFactory
    {
        /// <summary>
        /// Embedded shelves are skipped unless includeEmbedded is true, and shelves that fail a
        /// filter are dropped without notice. Example: shelves S1 and S2 of shelf model M with
        /// drive model A, and S3 of model M with drive model B, give two groups, {S1, S2} and {S3}.
        /// </summary>
        public static ObservableCollection<ShelfGroup> DeriveShelfGroupFromShelvesAndDrives(StorageSystem storageSystem,
                                                                                            bool includeEmbedded = false)
        {
            // ShelfHasDrives runs first so that First() in the later filters and in the group key
            // never meets an empty shelf. Grouping relies on BoundedShelfDrive's value equality
            // over drive row and shelf row, so equal pairs merge into one group.
            var shelfGroups = storageSystem.Shelves
                                           .Where(shelf => includeEmbedded || !shelf.IsEmbedded)
                                           .Where(ShelfHasDrives)
                                           .Where(ShelfHasOnlyOneDriveType)
                                           .Where(ShelfDriveTypeIsKnown)
                                           .Where(ShelfModelIsKnown)
                                           .GroupBy(shelf => new BoundedShelfDrive(shelf.Drives.First().PhysicalModelIfKnown,
                                                                                   shelf.ShelfModelIfKnown))
                                           .Select(group => new ShelfGroup(group.Key, storageSystem)
                                                            {
                                                                Shelves =
                                                                    new ObservableCollection<Shelf>(group.ToList())
                                                            });


            return new ObservableCollection<ShelfGroup>(shelfGroups);
        }

        private static bool ShelfHasDrives(Shelf shelf)
        {
            return shelf.Drives.Count > 0;
        }

        /// <summary>
        /// Drives with no known model all share the null key, so a shelf holding only unknown
        /// drives passes this test and is then removed by ShelfDriveTypeIsKnown.
        /// </summary>
        private static bool ShelfHasOnlyOneDriveType(Shelf shelf)
        {
            return shelf.Drives
                        .GroupBy(d => d.PhysicalModelIfKnown)
                        .Count() == 1;
        }

        private static bool ShelfDriveTypeIsKnown(Shelf shelf)
        {
            return shelf.Drives.First().PhysicalModelIfKnown != null;
        }

        private static bool ShelfModelIsKnown(Shelf shelf)
        {
            return shelf.ShelfModelIfKnown != null;
        }

        /// <summary>
        /// Puts numberOfDrives drives of boundedShelfDrive's drive model into the system's embedded
        /// shelf. When the system has no embedded shelf, or its shelf collection is null, it
        /// creates one embedded shelf of boundedShelfDrive's shelf model instead.
        /// </summary>
        public static void AddEmbeddedDrives(StorageSystem storageSystem, BoundedShelfDrive boundedShelfDrive,
                                             int numberOfDrives, AutoAggregateBuildSetting autoAggrsetting)
        {
            if (storageSystem.Shelves != null)
            {
                // SingleOrDefault throws InvalidOperationException if the system holds more than
                // one embedded shelf.
                var embeddedShelf = storageSystem.Shelves.Where(sh => sh.IsEmbedded).SingleOrDefault();
                if (embeddedShelf != null)
                {
                    // The existing shelf keeps its own shelf model; only the drive row of
                    // boundedShelfDrive is used.
                    AddDrivesToShelf(embeddedShelf, boundedShelfDrive.DriveRow, numberOfDrives, storageSystem);
                }
                else
                {
                    AddNewShelfAndDrives(storageSystem, boundedShelfDrive, 1, numberOfDrives, true);
                }
            }
            else
            {
                AddNewShelfAndDrives(storageSystem, boundedShelfDrive, 1, numberOfDrives, true);
            }

            // Aggregates are built only when the setting asks for it and the system is not
            // mirrored, while the external-shelf path does not test mirroring.
            if (autoAggrsetting.AutoAggregateBuild && !storageSystem.IsMirrored())
            {
                var builder = new AggregateBuilder(storageSystem);

                builder.FillWithAggregates(autoAggrsetting.RootAggregate);
            }
        }

        /// <summary>
        /// Adds numberOfShelves external shelves holding boundedShelfDrive's drive model and
        /// optionally fills the system with aggregates. It returns a new group holding only the
        /// shelves added here, not earlier shelves of the same kind.
        /// </summary>
        public static ShelfGroup AddExternalShelfAndDrives(StorageSystem storageSystem,
                                                           BoundedShelfDrive boundedShelfDrive, int numberOfShelves,
                                                           AutoAggregateBuildSetting autoAggrSetting)
        {
            var builder = new StorageSystemBuilder(storageSystem);
            StorageSystemBuilder.ShelvesReference reference = builder
                            .WithExternalShelves(boundedShelfDrive.ShelfRow, numberOfShelves)
                            .Containing(boundedShelfDrive.DriveRow);


            if (autoAggrSetting.AutoAggregateBuild)
            {
                var aggrbuilder = new AggregateBuilder(storageSystem);
                aggrbuilder.FillWithAggregates(autoAggrSetting.RootAggregate);
            }


            return new ShelfGroup(boundedShelfDrive, storageSystem)
                   {Shelves = new ObservableCollection<Shelf>(reference.GetShelves())};
        }

        /// <summary>
        /// Creates numberOfShelves shelves of boundedShelfDrive's shelf model with
        /// numberOfDrivesInShelf drives each, sets each shelf's StorageSystem and Model, and
        /// returns them in creation order.
        /// </summary>
        private static ObservableCollection<Shelf> AddNewShelfAndDrives(StorageSystem storageSystem,
                                                                        BoundedShelfDrive boundedShelfDrive,
                                                                        int numberOfShelves,
                                                                        int numberOfDrivesInShelf,
                                                                        bool isEmbeddedShelf)
        {
            var shelfList = new ObservableCollection<Shelf>();
            int numberOfShelfPools = storageSystem.IsMirrored() ? 2 : 1;
            int currentPoolNumber = 0;

            for (int shelfNdx = 0; shelfNdx < numberOfShelves; shelfNdx++)
            {
                var shelf = new Shelf
                            {
                                ShelfModelIfKnown = boundedShelfDrive.ShelfRow,
                                IsEmbedded = isEmbeddedShelf
                            };

                // Pools alternate by shelf: a mirrored system given three shelves gets pools 0, 1,
                // 0, and without mirroring every shelf gets pool 0. Embedded calls pass one shelf,
                // so they always use pool 0.
                int poolNr = (currentPoolNumber++)%numberOfShelfPools;
                AddDrivesToShelf(shelf, boundedShelfDrive.DriveRow, numberOfDrivesInShelf, storageSystem, poolNr);


                shelf.StorageSystem = storageSystem;
                shelf.Model = storageSystem.Model;
                shelfList.Add(shelf);
            }
            return shelfList;
        }

        /// <summary>
        /// Creates numberOfDrives drives of driveRow in one pool with slots 0 to numberOfDrives -
        /// 1, so 3 drives get slots 0, 1 and 2. A count of zero or less creates none.
        /// </summary>
        private static void AddDrivesToShelf(Shelf shelf, DriveRow driveRow, int numberOfDrives,
                                             StorageSystem system, int pool = 0)
        {
            for (int driveNumber = 0; driveNumber < numberOfDrives; driveNumber++)
            {
                var drive = new Drive(driveRow)
                            {
                                Shelf = shelf,
                                StorageSystem = system,
                                Model = system.Model,
                                ShelfSlot = driveNumber,
                                Pool = pool
                            };
            }
        }

        /// <summary>
        /// True when at least one of the platform's bound drive rows equals drive by Equals.
        /// </summary>
        private static bool ThisPlatformSupportThisDrive(BoundPlatformOSRow model, DriveRow drive)
        {
            IEnumerable<BoundPlatformOSDriveRow> result = from bpod in model.GetBoundPlatformOSDriveRows()
                                                          where bpod.DriveRow.Equals(drive)
                                                          select bpod;
            if (result != null && result.Count() > 0)
            {
                return true;
            }
            return false;
        }


        /// <summary>
        /// The shelf model and the drive model are checked separately against the platform's shelf
        /// list and drive list, each with ==. A group passes when both appear, whether or not the
        /// platform binds them together.
        /// </summary>
        public static bool IsBoundPlatformSupportThisShelfGroup(BoundPlatformOSRow boundPlatform,
                                                                ShelfGroup shelfgroup)
        {
            IEnumerable<BoundPlatformOSShelfRow> shelfResult = from bpos in boundPlatform.GetBoundPlatformOSShelfRows()
                                                               where bpos.ShelfRow == shelfgroup.Drive.ShelfRow
                                                               select bpos;
            if (shelfResult.Count() == 0)
            {
                return false;
            }
            IEnumerable<BoundPlatformOSDriveRow> driveResult = from bpos in boundPlatform.GetBoundPlatformOSDriveRows()
                                                               where bpos.DriveRow == shelfgroup.Drive.DriveRow
                                                               select bpos;
            if (driveResult.Count() == 0)
            {
                return false;
            }

            return true;
        }

        public static bool IsBoundPlatformSupportAllShelfGroupsInSystem(BoundPlatformOSRow boundPlatform,
                                                                        ObservableCollection<ShelfGroup> shelfGroups)
        {
            // An empty list skips the loop and gives true; otherwise the first unsupported group
            // returns false.
            if (shelfGroups.Count > 0)
            {
                foreach (ShelfGroup shelfgroup in shelfGroups)
                {
                    if (!IsBoundPlatformSupportThisShelfGroup(boundPlatform, shelfgroup))
                    {
                        return false;
                    }
                }
            }

            return true;
        }
    }
}
