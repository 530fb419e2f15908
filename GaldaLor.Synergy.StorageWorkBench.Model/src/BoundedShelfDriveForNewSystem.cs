/*
 * Lists the shelf and drive pairings a platform offers for a new system. External choices come
 * from the platform's shelf and drive lists. Shelves are screened by
 * FuzzyDriveShelfAndSystemSelectionForNewSystems.IsShelfRowAllowed, and drives past their known
 * end of availability are removed. Each allowed shelf is then paired with the drives it binds that
 * the platform also supports. Internal choices come from the platform's embedded drive-shelf
 * bindings.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public static class BoundedShelfDriveForNewSystem
    {
        /// <summary>
        /// Re-keys GetCompatibleDrivesSupportedByShelf by shelf name; Dictionary.Add throws
        /// ArgumentException if two allowed shelf rows share a name.
        /// </summary>
        public static Dictionary<string, ObservableCollection<BoundedShelfDrive>>
            CreateShelfSWBDriveMapForStorageSystem(BoundPlatformOSRow boundPlatform)
        {
            var mapShelfNameToListBoundShelfDriveSWBs = new Dictionary<string, ObservableCollection<BoundedShelfDrive>>();
            Dictionary<ShelfRow, IEnumerable<BoundedShelfDrive>> compatibleValues = GetCompatibleDrivesSupportedByShelf(boundPlatform);
            foreach (ShelfRow row in compatibleValues.Keys)
            {
                mapShelfNameToListBoundShelfDriveSWBs.Add(row.ShelfName,
                                                          new ObservableCollection<BoundedShelfDrive>(
                                                              compatibleValues[row]));
            }
            return mapShelfNameToListBoundShelfDriveSWBs;
        }

        public static IEnumerable<DriveRow> GetCompatibleDrives(BoundPlatformOSRow boundPlatform)
        {
                var filteredDriveRows = from osd in boundPlatform.GetBoundPlatformOSDriveRows()
                                        select osd.DriveRow into d
                                        where !d.IsPastKnownEndOfAvailability()
                                        select d;
            // A drive bound to the platform more than once appears once.
            return filteredDriveRows.Distinct();
        }

        public static IEnumerable<ShelfRow> GetCompatibleShelves(BoundPlatformOSRow boundPlatform)
        {
            var filteredShelfRows =
                (from bpshelf in boundPlatform.GetBoundPlatformOSShelfRows()
                select bpshelf.ShelfRow into shelfRow
                where FuzzyDriveShelfAndSystemSelectionForNewSystems.IsShelfRowAllowed(shelfRow)
                select shelfRow).Distinct();
            return filteredShelfRows;
        }

        public static IEnumerable<ShelfRow> GetCompatibleEmbeddedShelves(BoundPlatformOSRow boundPlatform)
        {
            // Takes the distinct shelf rows of the platform's embedded drive-shelf bindings,
            // without any availability or allowed-shelf screening.
            return boundPlatform.GetEmbeddedDriveShelfBindings().Select(bpshelf => bpshelf.ShelfRow).Distinct();
        }

        public static Dictionary<ShelfRow, IEnumerable<BoundedShelfDrive>>
            GetCompatibleDrivesSupportedByShelf(BoundPlatformOSRow boundPlatform)
        {
            var result = new Dictionary<ShelfRow, IEnumerable<BoundedShelfDrive>>();
            var compatibleShelves = GetCompatibleShelves(boundPlatform);
            // Materialized once so the per-shelf Contains checks below do not re-run the platform
            // query.
            List<DriveRow> compatibleDrivesSupportedByPlatform = GetCompatibleDrives(boundPlatform).ToList();

            // Every allowed shelf gets an entry; when none of its bound drives is supported by the
            // platform, its sequence is empty.
            foreach (ShelfRow row in compatibleShelves)
            {
                IEnumerable<DriveRow> compatibleDrives = (from bs in row.GetBoundShelfDriveRows().Cast<BoundShelfDriveRow>()
                                           select bs.DriveRow).Where(
                                               sd => compatibleDrivesSupportedByPlatform.Contains(sd));
                var resultList = new ArrayList();
                foreach (DriveRow driveRow in compatibleDrives)
                {
                    resultList.Add(new BoundedShelfDrive(driveRow, row));
                }

                // The stored sequence is a Cast over the filled ArrayList, so each enumeration
                // yields the same BoundedShelfDrive objects.
                result.Add(row, resultList.Cast<BoundedShelfDrive>());
            }
            return result;
        }


        /// <summary>
        /// Keeps embedded bindings whose drive is not past its known end of availability and whose
        /// shelf is among the platform's embedded shelves, and wraps each binding as a
        /// BoundedShelfDrive. Repeated bindings are not merged.
        /// </summary>
        public static ObservableCollection<BoundedShelfDrive> GetInternalDisks(this BoundPlatformOSRow boundPlatform)
        {
            IEnumerable<ShelfRow> supportedShelves = GetCompatibleEmbeddedShelves(boundPlatform);

            IEnumerable<BoundedShelfDrive> boundedShelfDrives = boundPlatform.GetEmbeddedDriveShelfBindings()
                                                                             .Where(bsd => !bsd.DriveRow.IsPastKnownEndOfAvailability())
                                                                             .Where(
                                                                                 bsd => supportedShelves.Contains(bsd.ShelfRow))
                                                                             .Select(
                                                                                 bsd => new BoundedShelfDrive(bsd.DriveRow,
                                                                                                              bsd.ShelfRow));

            return new ObservableCollection<BoundedShelfDrive>(boundedShelfDrives);
        }
    }

}
