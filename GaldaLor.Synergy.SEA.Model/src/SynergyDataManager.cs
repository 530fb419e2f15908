/*
 * Looks up supported hardware rows in the shared catalogue held by
 * LazyDataManagerLoader.DataManager, and builds sorted DataViews for selection lists. Single-row
 * lookups escape the caller's value, run a DataTable.Select filter, and return the first match.
 * When nothing matches, most of them show a message box through DisplayModelNotFoundError and
 * return null, so callers must expect null. A row counts as enabled only when SDS_IsEnabled holds
 * the string "yes". The shelf and OS views copy rows into cloned tables, so sorting them leaves
 * the shared catalogue tables unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.SEA.Model
{
    /// <summary>
    /// Holds no state of its own; every member reads the shared catalogue object, so results change
    /// whenever that catalogue's contents change.
    /// </summary>
    public static class SynergyDataManager
    {
        /// <summary>
        /// Each false flag adds a condition to the base enabled filter. For example, SAS=false,
        /// FC=true, ATA=false yields "SDS_IsEnabled='yes' And driveType&lt;&gt;'SAS' And
        /// driveType&lt;&gt;'SATA'". The ATA flag excludes the 'SATA' type.
        /// </summary>
        public static DataView GetDiskDriveDataView(bool includeSASDrive, bool includeFCDrive, bool includeATADrive)
        {
            DataView driveView = new DataView(LazyDataManagerLoader.DataManager.Drive);
            driveView.RowFilter = "SDS_IsEnabled='yes'";
            if (!includeSASDrive)
            {
                driveView.RowFilter += " And driveType<>'SAS'";
            }
            if (!includeFCDrive)
            {
                driveView.RowFilter += " And driveType<>'FC'";
            }
            if (!includeATADrive)
            {
                driveView.RowFilter += " And driveType<>'SATA'";
            }
            // ToTable follows this sort order when it keeps the first of each distinct
            // SDS_DriveName. The returned view has no Sort of its own, so its rows stay grouped by
            // type, with the largest capacity first.
            driveView.Sort = "driveType ASC,MarketingCapacity_GB DESC";

            // Remove duplicate disk sizes
            return new DataView(driveView.ToTable(true, new string[] { "SDS_DriveName"}));
        }

        /// <summary>
        /// Queries the disk drive by disk size.
        /// </summary>
        /// <param name="diskSize">Size of the disk.</param>
        /// <returns></returns>
        public static DriveRow GetDiskDrive(string diskSize)
        {
            DriveRow[] dmDrives = null;
            // Doubling quotes keeps a name such as O'X a literal ('O''X') inside the filter
            // expression. When several rows share the name, only the first is used.
            dmDrives = (DriveRow[])LazyDataManagerLoader.DataManager.Drive.Select("SDS_DriveName = '" + EscapeFilterValue(diskSize) + "'");
            if (dmDrives.Length == 0)
            {
                DisplayModelNotFoundError(diskSize);
                return null;
            }            
            return dmDrives[0];
        }


        /// <summary>
        /// Gets the platform group.
        /// </summary>
        /// <param name="modelname">The modelname.</param>
        /// <returns></returns>
        public static string GetPlatformGroup(string modelname)
        {
            // Returns an empty string both for an unknown model and for a disabled one.
            PlatformModelRow platformRow = GetGaldaLorPlatform(modelname);
            if (platformRow != null)
            {
                return platformRow.PlatformFamilyRow.PlatformGroupRow.Name;
            }
            return string.Empty;
        }


        public static PlatformModelRow GetGaldaLorPlatform(string modelname)
        {
            try
            {
                // A missing key may surface as either exception type; both are caught and give the
                // same null as a disabled row, so callers cannot tell the cases apart and no
                // message is shown.
                PlatformModelRow platformRow = LazyDataManagerLoader.DataManager.PlatformModel[modelname];                
                // A null SDS_IsEnabled is treated as disabled.
                if ((!platformRow.IsSDS_IsEnabledNull()) && (platformRow.SDS_IsEnabled == "yes"))
                {
                    return platformRow;
                }
                else
                {
                    // It exists but not enabled.
                    return null;
                }
            }
            catch (DatabaseException)
            {
                return null;
            }
            catch (KeyNotFoundException)
            {
                return null;
            }            
        }

        public static SwitchRow GetFCSwitch(string modelname)
        {
            try
            {
                SwitchRow[] dmSwitches = null;

                // Switch lookups do not check SDS_IsEnabled. Both the no-match case and a
                // DatabaseException show the unsupported-model message. When duplicates exist,
                // table order decides which row is returned.
                dmSwitches = (SwitchRow[])LazyDataManagerLoader.DataManager.Switch.Select("SDS_ModelName = '" + EscapeFilterValue(modelname) + "'");
                if (dmSwitches.Length == 0)
                {
                    DisplayModelNotFoundError(modelname);
                    return null;
                }
                else if (dmSwitches.Length > 1)
                {
                    return dmSwitches[0];
                }

                return dmSwitches[0];
            }
            catch (DatabaseException)
            {
                DisplayModelNotFoundError(modelname);
                return null;
            }
        }

        public static DataView GetPCIDataView()
        {
            // The view wraps the live card table rather than a copy, so edits made through it
            // reach the shared catalogue.
            DataView pciView = new DataView(LazyDataManagerLoader.DataManager.SDSCardModel);
            pciView.Sort = "SDSCardModel ASC";
            return pciView;
        }

        /// <summary>
        /// Gets the DM SDS PCI card.
        /// </summary>
        /// <param name="cardModel">The card model.</param>
        /// <returns></returns>
        public static SDSCardModelRow GetDMSDSPCICard(string cardModel)
        {
            try
            {
                SDSCardModelRow[] dmSdsPciCards = null;

                // Same pattern as the switch lookup: exact match on the card model name, first row
                // wins, and a message plus null on failure.
                dmSdsPciCards = (SDSCardModelRow[])LazyDataManagerLoader.DataManager.SDSCardModel.Select("SDSCardModel = '" + EscapeFilterValue(cardModel) + "'");
                if (dmSdsPciCards.Length == 0)
                {
                    DisplayModelNotFoundError(cardModel);
                    return null;
                }
                return dmSdsPciCards[0];
            }
            catch (DatabaseException)
            {
                DisplayModelNotFoundError(cardModel);
                return null;
            }
        }

        /// <summary>
        /// Gets the DM shelf.
        /// </summary>
        /// <param name="modelname">The modelname.</param>
        /// <returns></returns>
        public static ShelfRow GetDMShelf(string modelname)
        {
            try
            {
                ShelfRow[] dmShelfs = null;
                // Shelves are matched on ShelfName, with the first match returned.
                dmShelfs = (ShelfRow[])LazyDataManagerLoader.DataManager.Shelf.Select("ShelfName = '" + EscapeFilterValue(modelname) + "'");
                if (dmShelfs.Length == 0)
                {
                    DisplayModelNotFoundError(modelname);
                    return null;
                }
                return dmShelfs[0];
            }
            catch (DatabaseException)
            {
                DisplayModelNotFoundError(modelname);
                return null;
            }
        }

        /// <summary>
        /// Gets the disk drive data view by shelf.
        /// </summary>
        /// <param name="shelfname">The shelfname.</param>
        /// <returns></returns>
        public static DataView GetDiskDriveDataViewByShelf(string shelfname)
        {
            ShelfRow shelfRow = GetDMShelf(shelfname);
            DataTable driveDataTable = new DataTable();
            // Clone copies only the Drive schema, so ImportRow can bring in whole drive rows with
            // all their columns into a table detached from the catalogue.
            driveDataTable = LazyDataManagerLoader.DataManager.Drive.Clone();
            if (shelfRow != null)
            foreach (BoundShelfDriveRow shelfDriveRow in shelfRow.GetBoundShelfDriveRows())
            {
                // Only enabled drives are kept. Unlike GetDiskDriveDataView, duplicate drive names
                // are not collapsed, and every column is retained.
                if (!shelfDriveRow.DriveRow.IsSDS_IsEnabledNull() && shelfDriveRow.DriveRow.SDS_IsEnabled == "yes")
                {
                    driveDataTable.ImportRow((DataRow)shelfDriveRow.DriveRow);
                }
            }

            DataView driveView = new DataView(driveDataTable);
            driveView.Sort = "driveType ASC,MarketingCapacity_GB DESC";
            return driveView;
        }

        public static BoundPlatformOSRow GetPlatformOSBindingRow(string modelname, string ontapVersion)
        {
            PlatformModelRow platformRow = GetGaldaLorPlatform(modelname);

            // Versions are compared with exact string equality, and the loop below returns the
            // first match in the platform's binding order, or null when none matches.
            if (platformRow == null)
            {
                return null;
            }
            IEnumerable<BoundPlatformOSRow> boundedOSs = platformRow.GetBoundPlatformOSRows().Where(boundedRow => boundedRow.Version == ontapVersion);

            foreach (BoundPlatformOSRow boundedOSRow in boundedOSs)
            {
                return boundedOSRow;
            }

            return null;
        }

        public static void DisplayModelNotFoundError(string modelName)
        {
            // The box is modal, so the lookup that triggered it waits until the user dismisses it.
            MessageBox.Show(modelName + " is not supported in Application. " + "Please report to GaldaLor Synergy team if you think this model should be supported!", "Model not Supported");
        }

        public static DataView GetFCSwitchDataView(bool fmcSwitchOnly)
        {
            DataTable tempTable = new DataTable();
            tempTable.Columns.Add("FullModelName");
            tempTable.Columns.Add("Model");
            tempTable.Columns.Add("Vendor");

            DataRow newRow = null;
            foreach (SwitchRow switchRow in LazyDataManagerLoader.DataManager.Switch.Rows)
            {
                // With fmcSwitchOnly set, a switch qualifies only when SupportFMC is not null and
                // not "no"; any other value counts as support.
                if (!fmcSwitchOnly || (!switchRow.IsSupportFMCNull() && (switchRow.SupportFMC != "no")))
                {
                    newRow = tempTable.NewRow();
                    // For manufacturer "A" and model "B", this gives "A B", which is also the sort
                    // key of the returned view.
                    newRow["FullModelName"] = switchRow.Manufacturer + " " + switchRow.SDS_ModelName;
                    newRow["Model"] = switchRow.SDS_ModelName;
                    newRow["Vendor"] = switchRow.Manufacturer;
                    tempTable.Rows.Add(newRow);
                }
            }
            return new DataView(tempTable) { Sort = "FullModelName" };
        }

        public static DataView GetOSbyModel(string modelname)
        {
            PlatformModelRow platformRow = GetGaldaLorPlatform(modelname);
           
            DataTable tempTable = new DataTable();
            // Clone gives the binding table's schema without rows, so the imported rows keep every
            // column.
            tempTable = LazyDataManagerLoader.DataManager.BoundPlatformOS.Clone();

            if (platformRow != null)
            foreach (BoundPlatformOSRow boundedOSRow in platformRow.GetBoundPlatformOSRows())
            {
                tempTable.ImportRow((DataRow)boundedOSRow);
            }
            // Sorted by the Version column in descending order, using that column's own
            // comparison.
            return new DataView(tempTable) { Sort = "Version Desc" };
        }

        private static string EscapeFilterValue(string value)
        {
            // Doubling each single quote is how DataColumn expression syntax escapes a quote
            // inside a string literal. A null value passes through unchanged.
            return value == null ? null : value.Replace("'", "''");
        }
    }
}
