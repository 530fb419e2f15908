using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.Model.Portability;
namespace GaldaLor.Synergy.SEA.Model
{
    /// <summary>
    /// Holds no instance state apart from the version constant, so one instance can run any number
    /// of exports or imports; every method works only on the datasets passed to it and on the
    /// shared reference tables.
    /// </summary>
    public class PortableModelUtils
    {
        /// <summary>
        /// Fallback version for an imported system whose portable row has neither a reference OS id
        /// above zero nor an imported version string; it still goes through the same version checks
        /// as any other version.
        /// </summary>
        private const string DefaultONTAPVersion = "7.3.2";
        #region Create Exportable Model

        /// <summary>
        /// Builds a new portable model with one row for each source row. Every child row takes its
        /// parent's id from the portable row created just before it, and each parent is added to
        /// its table before its children read that id, so the hierarchy keeps the source's nesting.
        /// Only the columns copied here travel, and raid groups carry only a number and no disks.
        /// The source dataset is only read, never changed.
        /// </summary>
        public PortableModel CreatePortableModelNode(FilerDataSet filerDS)
        {
            PortableModel portableModel = PortableModelFactory.MakePortableModel();

            foreach (FilerDataSet.StorageSystemRow fdsStorageSystemRow in filerDS.StorageSystem.Rows)
            {
                PortableModel.StorageSystemRow exportabelStorageSystemRow = portableModel.StorageSystem.NewStorageSystemRow();

                // Stays -1 when the primary controller's version has no row in the reference OS
                // table, so the exported row can show that no match was found.
                int DM_OSId = -1;
                // The version comes from the storage system's primary controller and is placed
                // inside single quotes in a DataTable.Select filter; the same query runs once to
                // test for a match and again to read the first matching row.
                if (LazyDataManagerLoader.DataManager.BoundPlatformOS.Select("Version = '" + filerDS.Filer.FindByFilerID(fdsStorageSystemRow.PrimaryFilerID).ONTAPVersion + "'").Length > 0)
                    DM_OSId = Convert.ToInt32(LazyDataManagerLoader.DataManager.BoundPlatformOS.Select("Version = '" + filerDS.Filer.FindByFilerID(fdsStorageSystemRow.PrimaryFilerID).ONTAPVersion + "'")[0]);

                exportabelStorageSystemRow.DM_OSId = DM_OSId;
                // The platform lookup must return a row for the storage system's model, because
                // PlatformModelId is read from it directly; a model with no platform row raises a
                // NullReferenceException and stops the export.
                exportabelStorageSystemRow.DM_PlatformModelId = SynergyDataManager.GetGaldaLorPlatform(fdsStorageSystemRow.Model).PlatformModelId;

                //Model and ONTAP version for imported systems
                exportabelStorageSystemRow.ImportedModel = filerDS.Filer.FindByFilerID(fdsStorageSystemRow.PrimaryFilerID).Model;
                // The model and version are kept as text as well as ids, so the import side can
                // fall back to them when the reference ids are missing or do not resolve.
                exportabelStorageSystemRow.ImportedOperatingSystemVersion = filerDS.Filer.FindByFilerID(fdsStorageSystemRow.PrimaryFilerID).ONTAPVersion;

                portableModel.StorageSystem.AddStorageSystemRow(exportabelStorageSystemRow);

                //Controller Creation
                foreach (FilerDataSet.FilerRow fdsControllerRow in fdsStorageSystemRow.GetFilerRows())
                {
                    PortableModel.ControllerRow exportableControllerRow = portableModel.Controller.NewControllerRow();

                    exportableControllerRow.Name = fdsControllerRow.Hostname;
                    // The storage system row was added to its table just above, so the id read
                    // here is the one that row keeps in the portable model.
                    exportableControllerRow.StorageSystemId = exportabelStorageSystemRow.StorageSystemId;

                    // The serial number is optional; when the column is null the portable field is
                    // left unset, and the import side checks for that before copying it back.
                    if (!fdsControllerRow.IsSerialNumberNull())
                    {
                        exportableControllerRow.ImportedSerialNumber = fdsControllerRow.SerialNumber;
                    }

                    portableModel.Controller.AddControllerRow(exportableControllerRow);

                    //Aggregate Creation
                    foreach (FilerDataSet.AggregateRow fdsAggregateRow in fdsControllerRow.GetAggregateRows())
                    {
                        PortableModel.AggregateRow exportableAggregateRow = portableModel.Aggregate.NewAggregateRow();

                        exportableAggregateRow.ControllerId = exportableControllerRow.ControllerId;
                        exportableAggregateRow.Name = fdsAggregateRow.Name;
                        // The source snap reserve is converted with Convert.ToInt32, which rounds
                        // a fractional value to the nearest whole number instead of dropping the
                        // fraction.
                        exportableAggregateRow.SnapReserve = Convert.ToInt32(fdsAggregateRow.SnapReserve);
                        // Flags are flattened into "Key=value," text, because the portable
                        // aggregate row keeps options and status as strings and not as typed
                        // columns.
                        exportableAggregateRow.CommaDelimitedOptions = GetAggrCommaDelimitedOptions(fdsAggregateRow);
                        exportableAggregateRow.CommaDelimitedStatus = GetAggrCommaDelimitedStatus(fdsAggregateRow);

                        portableModel.Aggregate.AddAggregateRow(exportableAggregateRow);

                        //Volume Creation
                        foreach (FilerDataSet.FlexVolRow fdsVolumeRow in fdsAggregateRow.GetFlexVolRows())
                        {
                            PortableModel.VolumeRow exportableVolumeRow = portableModel.Volume.NewVolumeRow();

                            exportableVolumeRow.AggregateId = exportableAggregateRow.AggregateId;
                            exportableVolumeRow.Name = fdsVolumeRow.Name;
                            exportableVolumeRow.SecurityStyle = fdsVolumeRow.SecurityStyle;
                            exportableVolumeRow.SnapReserve_Pct = (int)fdsVolumeRow.SnapReserve;
                            // The stored number comes from GetSizeInBytes, which asks
                            // DBHelper.ConvertSize to express the source size and unit in "MB".
                            exportableVolumeRow.ProvisionedSize_Bytes = GetSizeInBytes(fdsVolumeRow.Size, fdsVolumeRow.Unit);
                            exportableVolumeRow.CommaDelimitedOptions = GetVolCommaDelimitedOptions(fdsVolumeRow);
                            exportableVolumeRow.CommaDelimitedStatus = GetVolCommaDelimitedStatus(fdsVolumeRow);
                            // Snapshot autodelete and volume autosize settings are written to
                            // their own strings, because the import side reads each string with a
                            // separate parser.
                            exportableVolumeRow.CommaDelimitedSnapshotAutoDeleteSettings = GetVolCommaDelimitedSnapshotAutoDeleteSettings(fdsVolumeRow);
                            exportableVolumeRow.CommaDelimitedVolAutoSizeSettings = GetVolCommaDelimitedVolAutoSizeSettings(fdsVolumeRow);

                            portableModel.Volume.AddVolumeRow(exportableVolumeRow);

                            //Qtree and LUN Creation
                            foreach (FilerDataSet.QtreeRow fdsQtreeRow in fdsVolumeRow.GetQtreeRows())
                            {
                                PortableModel.QtreeRow exportableQtreeRow = portableModel.Qtree.NewQtreeRow();

                                exportableQtreeRow.VolumeId = exportableVolumeRow.VolumeId;
                                exportableQtreeRow.Name = fdsQtreeRow.Name;
                                exportableQtreeRow.SecurityStyle = fdsQtreeRow.SecurityStyle;

                                portableModel.Qtree.AddQtreeRow(exportableQtreeRow);

                                // LUNs are reached only through their qtree in the source, so each
                                // exported LUN row carries both its qtree id and its volume id;
                                // the import side uses the qtree link to decide which loop will
                                // recreate it.
                                foreach (FilerDataSet.LUNRow fdsLunRow in fdsQtreeRow.GetLUNRows())//LUN creation
                                {
                                    PortableModel.LunRow exportableLunRow = portableModel.Lun.NewLunRow();

                                    exportableLunRow.QtreeId = exportableQtreeRow.QtreeId;
                                    exportableLunRow.VolumeId = exportableVolumeRow.VolumeId;
                                    exportableLunRow.FullPath = fdsLunRow.expFullPath;
                                    exportableLunRow.SpaceReservationIsEnabled = fdsLunRow.Reserved;
                                    exportableLunRow.Size_Bytes =  GetSizeInBytes(fdsLunRow.Size, fdsLunRow.Unit);

                                    portableModel.Lun.AddLunRow(exportableLunRow);
                                }
                            }
                        }

                        // Raid group numbers start again at zero for each aggregate and follow the
                        // order in which the source returns the rows; for example, an aggregate
                        // with three raid groups exports them as 0, 1 and 2.
                        int exportableRaidGroupNumber = 0;
                        //Raid Group creation
                        foreach (FilerDataSet.RaidGroupRow fdsRaidGroupRow in fdsAggregateRow.GetRaidGroupRows())
                        {
                            PortableModel.RaidGroupRow exportableRaidGroupRow = portableModel.RaidGroup.NewRaidGroupRow();

                            exportableRaidGroupRow.AggregateId = exportableAggregateRow.AggregateId;
                            exportableRaidGroupRow.RaidGroupNumber = exportableRaidGroupNumber;

                            portableModel.RaidGroup.AddRaidGroupRow(exportableRaidGroupRow);

                            exportableRaidGroupNumber++;

                        }
                    }
                }

                //DiskShelf Creation
                foreach (FilerDataSet.DiskShelfRow fdsShelfRow in fdsStorageSystemRow.GetDiskShelfRows())
                {
                    PortableModel.ShelfRow exportableShelfRow = portableModel.Shelf.NewShelfRow();

                    // Stays -1 when the shelf has no model or the model name has no row in the
                    // reference shelf table.
                    int DM_ShelfID = -1;
                    exportableShelfRow.StorageSystemId = exportabelStorageSystemRow.StorageSystemId;

                    if (!fdsShelfRow.IsShelfModelNull())
                    {
                        // The shelf model is placed inside single quotes in a Select filter, and
                        // the query runs twice: once to test for a match and once to fetch the
                        // first row.
                        if (LazyDataManagerLoader.DataManager.Shelf.Select("ShelfName = '" + fdsShelfRow.ShelfModel + "'").Length > 0)
                            DM_ShelfID = Convert.ToInt32(LazyDataManagerLoader.DataManager.Shelf.Select("ShelfName = '" + fdsShelfRow.ShelfModel + "'")[0]);

                        exportableShelfRow.ImportedModelIdentifier = fdsShelfRow.ShelfModel;
                    }

                    exportableShelfRow.DM_ShelfId = DM_ShelfID;
                    // The location is exported as "cabinet:slot" text; for example, cabinet 1 and
                    // slot 4 become "1:4".
                    exportableShelfRow.ImportedLocation = fdsShelfRow.Cabinet + ":" + fdsShelfRow.CabinetSlot;
                    // The source disk count is stored as the shelf's drive slot count; no drive
                    // rows are exported for the shelf.
                    exportableShelfRow.DriveSlotCount = Convert.ToInt32(fdsShelfRow.Disks);

                    portableModel.Shelf.AddShelfRow(exportableShelfRow);
                }
            }

            return portableModel;
        }

        /// <summary>
        /// Adds "Name=value," only for columns that are not null, so the result keeps a trailing
        /// comma and is empty when all four are null; for example, RGSize 16 and RAIDType raid_dp,
        /// with the other two null, give "RaidSize=16,RaidType=raid_dp,". Boolean columns print as
        /// True or False.
        /// </summary>
        private string GetAggrCommaDelimitedOptions(FilerDataSet.AggregateRow aggregateRow)
        {
            string returnStr = string.Empty;

            if (!aggregateRow.IsRGSizeNull())
                returnStr = returnStr + "RaidSize=" + aggregateRow.RGSize + ",";
            if (!aggregateRow.IsRAIDTypeNull())
                returnStr = returnStr + "RaidType=" + aggregateRow.RAIDType + ",";
            if (!aggregateRow.IsSyncMirroredNull())
                returnStr = returnStr + "SyncMirrored=" + aggregateRow.SyncMirrored + ",";
            if (!aggregateRow.IsSnapLockNull())
                returnStr = returnStr + "SnapLock=" + aggregateRow.SnapLock + ",";
            return returnStr;
        }

        /// <summary>
        /// The status string starts with the RAID type and a comma and adds "aggr" only for a root
        /// aggregate, giving for example "raid_dp,aggr"; the import side treats the presence of an
        /// "aggr" key as the root marker.
        /// </summary>
        private string GetAggrCommaDelimitedStatus(FilerDataSet.AggregateRow aggregateRow)
        {
            string returnStr = string.Empty;

            returnStr = returnStr + aggregateRow.RAIDType + ",";

            if (aggregateRow.RootAggr == true)
            {
                returnStr = returnStr + "aggr";
            }

            return returnStr;
        }

        /// <summary>
        /// Builds a fixed sequence of six on/off entries. No_ATime_Update treats a null column as
        /// off, so when every column holds a value the result looks like
        /// "No_ATime_Update=off,NoSnap=on,NoSnapDir=off,Create_Ucode=on,Convert_Ucode=off,NVFail=off,".
        /// </summary>
        private string GetVolCommaDelimitedOptions(FilerDataSet.FlexVolRow flexVolRow)
        {
            string returnStr = string.Empty;

            returnStr = returnStr + "No_ATime_Update=";
            if (!flexVolRow.IsNoATimeUpdateNull() && flexVolRow.NoATimeUpdate)
                returnStr = returnStr + "on,";
            else
                returnStr = returnStr + "off,";

            returnStr = returnStr + "NoSnap=";
            if (!flexVolRow.IsNoSnapNull())
            {
                if (flexVolRow.NoSnap)
                    returnStr = returnStr + "on,";
                else
                    returnStr = returnStr + "off,";
            }

            returnStr = returnStr + "NoSnapDir=";
            if (!flexVolRow.IsNoSnapDirNull())
            {
                if (flexVolRow.NoSnapDir)
                    returnStr = returnStr + "on,";
                else
                    returnStr = returnStr + "off,";
            }

            returnStr = returnStr + "Create_Ucode=";
            if (!flexVolRow.IsCreateUcodeNull())
            {
                if (flexVolRow.CreateUcode)
                    returnStr = returnStr + "on,";
                else
                    returnStr = returnStr + "off,";
            }

            returnStr = returnStr + "Convert_Ucode=";
            if (!flexVolRow.IsConvertUcodeNull())
            {
                if (flexVolRow.ConvertUcode)
                    returnStr = returnStr + "on,";
                else
                    returnStr = returnStr + "off,";
            }

            returnStr = returnStr + "NVFail=";
            if (!flexVolRow.IsNVFailNull())
            {
                if (flexVolRow.NVFail)
                    returnStr = returnStr + "on,";
                else
                    returnStr = returnStr + "off,";
            }

            return returnStr;
        }

        /// <summary>
        /// Public helper that grows a disk's usable size into the size of the LUN that would back
        /// it. The exact, case-sensitive text "Block" selects a factor of 0.875 and any other value
        /// selects 1. Because 0.99 is a double the division happens in floating point, and
        /// Convert.ToInt64 rounds to the nearest whole number. For example, 1000 MB with "Block"
        /// gives 1000 / 0.99 / 0.875 ≈ 1154.4, returned as 1154; with any other checksum it gives ≈
        /// 1010.1, returned as 1010.
        /// </summary>
        public long GetVSeriesLUNSizeMB(long ontapLUNSize_MB, string checkSumType)
        {
            double adjustmentFactor = 0;
            //checksum type block
            if (checkSumType == "Block")
            {
                adjustmentFactor = 0.875;
            }
            else //for checksum type zfs
            {
                adjustmentFactor = 1;
            }


            long vSeriesLUNSizeMB = Convert.ToInt64((ontapLUNSize_MB / 0.99) / adjustmentFactor);
            return vSeriesLUNSizeMB;
        }

        private string GetVolCommaDelimitedStatus(FilerDataSet.FlexVolRow flexVolRow)
        {
            string returnStr = string.Empty;

            // Each setting is written only when its column is not null, so the string can be
            // empty; booleans such as AutoSize and SIS print as True or False, which
            // Convert.ToBoolean on the import side can read back.
            if (!flexVolRow.IsSecurityStyleNull())
                returnStr = returnStr + "SecurityStyle=" + flexVolRow.SecurityStyle + ",";
            if (!flexVolRow.IsAutoSizeNull())
                returnStr = returnStr + "AutoSize=" + flexVolRow.AutoSize + ",";

            if (!flexVolRow.IsSISNull())
                returnStr = returnStr + "SIS=" + flexVolRow.SIS + ",";
            if (!flexVolRow.IsSIS_ScheduleNull())
                returnStr = returnStr + "SIS_Schedule=" + flexVolRow.SIS_Schedule + ",";

            return returnStr;
        }

        /// <summary>
        /// Writes the three autodelete values present in the source as
        /// "Commitment=...,Trigger=...,DeleteOrder=...,", skipping null ones; the import parser
        /// also accepts defer_delete, prefix and target_free_space, which this export never writes.
        /// </summary>
        private string GetVolCommaDelimitedSnapshotAutoDeleteSettings(FilerDataSet.FlexVolRow flexVolRow)
        {
            string returnStr = string.Empty;

            if (!flexVolRow.IsCommitmentNull())
                returnStr = returnStr + "Commitment=" + flexVolRow.Commitment + ",";
            if (!flexVolRow.IsTriggerNull())
                returnStr = returnStr + "Trigger=" + flexVolRow.Trigger + ",";
            if (!flexVolRow.IsDeleteOrderNull())
                returnStr = returnStr + "DeleteOrder=" + flexVolRow.DeleteOrder + ",";

            return returnStr;
        }

        /// <summary>
        /// Writes the autosize maximum and increment together with their units as text, skipping
        /// null columns; the import parser copies each value back as a string without reading it as
        /// a number.
        /// </summary>
        private string GetVolCommaDelimitedVolAutoSizeSettings(FilerDataSet.FlexVolRow flexVolRow)
        {
            string returnStr = string.Empty;

            if (!flexVolRow.IsVolumeAutoGrowMaxNull())
                returnStr = returnStr + "VolumeAutoGrowMax=" + flexVolRow.VolumeAutoGrowMax + ",";
            if (!flexVolRow.IsVolumeAutoGrowMaxUnitNull())
                returnStr = returnStr + "VolumeAutoGrowMaxUnit =" + flexVolRow.VolumeAutoGrowMaxUnit + ",";
            if (!flexVolRow.IsVolumeAutoGrowIncrementNull())
                returnStr = returnStr + "VolumeAutoGrowIncrement=" + flexVolRow.VolumeAutoGrowIncrement + ",";
            if (!flexVolRow.IsVolumeAutoGrowIncrementUnitNull())
                returnStr = returnStr + "VolumeAutoGrowIncrementUnit=" + flexVolRow.VolumeAutoGrowIncrementUnit + ",";

            return returnStr;
        }

        /// <summary>
        /// Hands the size and unit to DBHelper.ConvertSize with "MB" as the target unit and
        /// converts whatever comes back with Convert.ToInt64, which rounds a fractional value to
        /// the nearest whole number.
        /// </summary>
        private long GetSizeInBytes(long size, string unit)
        {
            return Convert.ToInt64(DBHelper.ConvertSize(size, unit, "MB"));
        }
        #endregion

        #region Create Model From Portable

        /// <summary>
        /// Clone a portable model in to the current filer model DB
        /// </summary>
        /// <param name="portableModelSource">Portable model source (Source is a portable model)</param>
        /// <param name="filerds">Filer model (Destination)</param>
        /// <param name="isImportedFromASUP">This is to know if system is imported from portable DB or from ASUP</param>
        /// <returns>if cloned is true, new DB in memory</returns>
        public bool ClonePortableModel(PortableModel portableModelSource, FilerDataSet filerds, bool isImportedFromASUP)
        {
            isImportedFromASUP = false;
            if (portableModelSource != null)
            {

                //Prepare System Name and model
                int StorageSystemNo = 1;//Only used to give systemname
                // Position of the controller inside the current system: 0 marks the primary
                // controller and any higher value the partner. It is reset for each system and
                // advanced after each controller.
                int FilerIndex = 0;
                int LunMapCounter = 1;

                // Every lookup and default-row creation during import goes through this helper
                // bound to the destination dataset, so the rows it finds or creates are the ones
                // added in this run.
                DBHelper dbHelper = new DBHelper(filerds);

                string platformModelName = null;
                string operatingSystemVersion = null;

                //Import Storage System
                foreach (PortableModel.StorageSystemRow portableModelStorageSystemRow in portableModelSource.StorageSystem)
                {
                    // These hold the imported system ids of the first and second controller. Later
                    // each shelf's channel dictionary is indexed by these ids to find which port
                    // each controller uses to reach that shelf; an empty id simply matches no
                    // channel key.
                    String ChannelA = String.Empty;
                    String ChannelB = string.Empty;

                    //check if imported system has at least one controller
                    if (portableModelStorageSystemRow.GetControllerRows().Length == 0)
                        return false;

                    // SETTING MODEL

                    if (portableModelStorageSystemRow.PlatformModel != null)
                    {
                        platformModelName = portableModelStorageSystemRow.PlatformModel.Name;
                    }
                    else if (!portableModelStorageSystemRow.IsImportedModelNull())
                    {
                        platformModelName = portableModelStorageSystemRow.ImportedModel;
                    }
                    else
                    {
                        AbortImporting("Filer model name");
                        return false;
                    }

                    // SETTING ONTAP VERSION

                    if (portableModelStorageSystemRow.DM_OSId > 0)
                    {
                        operatingSystemVersion = LazyDataManagerLoader.DataManager.BoundPlatformOS.Select("OSID = " + portableModelStorageSystemRow.DM_OSId)[0].ToString();
                    }
                    else if (!portableModelStorageSystemRow.IsImportedOperatingSystemVersionNull())
                    {
                        operatingSystemVersion = portableModelStorageSystemRow.ImportedOperatingSystemVersion;
                    }
                    else
                    {
                        operatingSystemVersion = DefaultONTAPVersion;
                    }

                    //Check if ONTAP 10 (GX)
                    if (operatingSystemVersion.StartsWith("10."))
                    {
                        MessageBox.Show("Systems can not be imported. plugin does not support GX systems at this time!", "Importing Aborted");
                        return false;
                    }
                    // The DBHelper version check compares against "7.0"; when it returns false the
                    // import stops with a message.
                    if (!dbHelper.isValidONTAPVersion(operatingSystemVersion,"7.0",true))
                    {
                        MessageBox.Show("Systems can not be imported. plugin only support ONTAP 7.0 and later versions at this time. System is too old to be supported in plugin!", "Importing Aborted");
                        return false;
                    }
                    // ADD STORAGE SYSTEM
                    FilerDataSet.StorageSystemRow storageSystemRow = filerds.StorageSystem.NewStorageSystemRow();
                    FilerIndex = 0;
                    storageSystemRow.ClusterName = string.Empty;
                    storageSystemRow.ONTAPVersion = operatingSystemVersion;
                    // The portable model name is normalised first, and the normalised name is both
                    // stored and used for the support check below, so a suffixed name such as
                    // "X200HA" is looked up as "X200".
                    storageSystemRow.Model = ConvertToSDSModelName(platformModelName);
                    
                    // A model with no platform row cannot be imported. This check has to happen
                    // here, because MakeEthernetPort, MakeFCPort and AutoAssignShelveLocation all
                    // read values from that platform row later.
                    if (SynergyDataManager.GetGaldaLorPlatform(storageSystemRow.Model) == null)
                    {
                        MessageBox.Show("System can not be imported since SEA does not support " + platformModelName + " at this time!", "Importing Aborted");
                        return false;
                    }

                    // More than one controller marks the system as clustered, and every controller
                    // row copies that flag; the flag later decides whether the partner's disk
                    // allocations are also updated.
                    if (portableModelStorageSystemRow.GetControllerRows().Length > 1)
                    {
                        storageSystemRow.Clustered = true;
                    }
                    else
                    {
                        storageSystemRow.Clustered = false;
                    }

                    foreach (PortableModel.ControllerRow portableModelControllerRow in portableModelStorageSystemRow.GetControllerRows())
                    {
                        // One filer row per portable controller. It inherits the system's model
                        // and version, so every controller in a system shares them regardless of
                        // what the portable controller carries.
                        FilerDataSet.FilerRow fdr = filerds.Filer.NewFilerRow();

                        fdr.ClusterID = storageSystemRow.ClusterID;

                        // A controller with no name gets "filer_" plus three characters taken from
                        // a new GUID string, starting after its first character; for example, a
                        // GUID beginning "3f2a9c" gives "filer_f2a". Generated names are not
                        // checked against existing hostnames.
                        if (portableModelControllerRow.Name == null | string.IsNullOrEmpty(portableModelControllerRow.Name)) //Check controller names. If missing them, then set to filer_nnn
                        {
                            fdr.Hostname = "filer_" + Guid.NewGuid().ToString().Substring(1,3);
                        }
                        else
                        {
                            // A named controller whose hostname already exists in the destination
                            // dataset stops the entire import, including any systems that would
                            // have followed.
                            if (dbHelper.GetFilerRowbyHostname(portableModelControllerRow.Name) != null)
                            {
                                MessageBox.Show("A same controller name already exists in project. Importing stopped!", "Controller Name Exists");
                                return false;
                            }
                            else //If Hostname is valid, set that hostname
                            {
                                fdr.Hostname = portableModelControllerRow.Name;
                            }
                        }

                        fdr.Model = storageSystemRow.Model;
                        fdr.ONTAPVersion = storageSystemRow.ONTAPVersion;
                        
                        if (!portableModelControllerRow.IsImportedSerialNumberNull())
                        {
                            fdr.SerialNumber = portableModelControllerRow.ImportedSerialNumber;
                        }

                        if (isImportedFromASUP)
                        {
                            fdr.ExistingObject = true;
                        }
                        
                        // Every imported controller is placed at cabinet slot 18, in cabinet "1"
                        // for the primary and "2" for the others; AutoAssignShelveLocation relies
                        // on that slot when it steps shelves past the controllers.
                        fdr.CabinetSlot = 18;                        

                        fdr.Clustered = storageSystemRow.Clustered;
                        fdr.SoftwareDiskOwnership = false;

                        // The storage system row is added to its table only when the first
                        // controller is processed, so it is added exactly once per system, with
                        // that controller as both primary and cluster name and the partner id set
                        // to -1.
                        if (FilerIndex == 0)
                        {
                            fdr.Cabinet = "1";
                            storageSystemRow.ClusterName = fdr.Hostname;

                            storageSystemRow.PrimaryFilerID = fdr.FilerID;
                            storageSystemRow.PartnerFilerID = -1;

                            filerds.StorageSystem.AddStorageSystemRow(storageSystemRow);

                            if (!portableModelControllerRow.IsImportedSystemIDNull())
                                ChannelA = portableModelControllerRow.ImportedSystemID;
                        }
                        else
                        {
                            // Any controller after the first takes this branch, adding "/hostname"
                            // to the cluster name and becoming the partner; for example, hosts "a"
                            // and "b" give "a/b". A third controller would append again and
                            // replace the partner id.
                            fdr.Cabinet = "2";
                            storageSystemRow.BeginEdit();
                            storageSystemRow.ClusterName = storageSystemRow.ClusterName + "/" + fdr.Hostname;
                            storageSystemRow.PartnerFilerID = fdr.FilerID;
                            storageSystemRow.EndEdit();

                            if (!portableModelControllerRow.IsImportedSystemIDNull())
                                ChannelB = portableModelControllerRow.ImportedSystemID;
                        }
                        // The parent relation is set before the row is added, so the new filer row
                        // is linked to its storage system when it enters the Filer table.
                        fdr.StorageSystemRow = storageSystemRow;
                        filerds.Filer.AddFilerRow(fdr);

                        // The order is needed: the default IP space must exist before the Ethernet
                        // ports look up its id for their interfaces, and vfiler0 must exist before
                        // volumes ask for its id. The later AcceptChanges call commits the storage
                        // system edits made above.
                        dbHelper.MakeDefaultIPSpace(fdr);
                        MakeEthernetPort(filerds, fdr);
                        MakeFCPort(filerds, fdr);
                        dbHelper.MakeVfiler0(fdr);
                        filerds.StorageSystem.AcceptChanges();

                        //Add new disks
                        foreach (PortableModel.DiskDriveRow diskRow in portableModelControllerRow.GetDiskDriveRows())
                        {
                            // GetDiskType returns an object that holds a string. Declaring it
                            // dynamic lets it be passed to the string parameter and lets the boxed
                            // boolean result be tested by the if statement at run time.
                            dynamic diskType = GetDiskType(diskRow);

                            if (IsValidSDSDiskType(diskType))
                            {
                                // LOGIC FOR ADDING A DISK ALLOCATION ROW
                                FilerDataSet.DiskAllocationRow diskallocationrow = dbHelper.AddDiskAllocationRow(diskType, fdr.FilerID);
                                diskallocationrow.DisksAssigned += 1;
                            }
                            else if (!diskRow.IsImportedVendorNull() && diskRow.ImportedVendor != "GaldaLor")
                            {
                                string vendor = diskRow.ImportedVendor;
                                // The capacity in KiB is divided by 1024 to give MB, and the
                                // remainder is dropped. For example, 1,048,576 KiB gives 1024 MB,
                                // which GetVSeriesLUNSizeMB grows to 1182; integer division then
                                // gives 1 GB, and the entry is named "<vendor>_1GB_Block".
                                long size_mb = diskRow.ImportedRightSizedCapacity_KiB / 1024;
                                string checksum = "Block";
                                long vSeriesLUNSizeMB = GetVSeriesLUNSizeMB(size_mb, checksum);
                                long vSeriesLUNSizeGB = vSeriesLUNSizeMB / 1024;
                                string vSeriesLUNName = vendor + "_" + vSeriesLUNSizeGB + "GB_" + checksum;
                                // An entry is added only when no VSeriesLUN row with the same name
                                // exists, so all drives from one vendor with the same rounded size
                                // share a single entry.
                                if (filerds.VSeriesLUN.Select("VSeriesLUNName='" + vSeriesLUNName + "'").Length <= 0)
                                {
                                    filerds.VSeriesLUN.AddVSeriesLUNRow(vSeriesLUNName, vendor, vSeriesLUNSizeMB, checksum, size_mb);
                                }
                            }
                        }

                        #region --Importing Controller Options--
                        // Options and licenses are stored only when the portable controller
                        // carries the strings; a missing string adds no rows and raises no error.
                        if (!portableModelControllerRow.IsCommaDelimitedOptionsNull())
                        {
                            SaveControllerOptions(fdr.FilerID, filerds, portableModelControllerRow.CommaDelimitedOptions);
                        }
                        #endregion

                        #region --Importing Controller Licenses--
                        if (!portableModelControllerRow.IsCommaDelimitedLicensesNull())
                        {
                            SaveControllerLicenses(fdr.FilerID, filerds, portableModelControllerRow.CommaDelimitedLicenses);
                        }
                        #endregion


                        #region Add PCI Card and related information


                        // Cards are handled before aggregates; each card may add or rename ports
                        // and interfaces on this controller.
                        foreach (PortableModel.CardRow portableModelPCICardRow in portableModelControllerRow.GetCardRows())
                        {
                            SetPCICardInfo(portableModelPCICardRow, filerds, fdr);
                        }

                        // Initiator groups whose names start with "viaRPC." are not imported. Any
                        // LUN mapping to such a group later finds no matching group and is
                        // dropped, because mappings are only created for groups present on this
                        // controller.
                        foreach (PortableModel.IGroupRow iGroupRow in portableModelControllerRow.GetIGroupRows())
                        {
                            if (!iGroupRow.Name.StartsWith("viaRPC."))
                            {
                                FilerDataSet.iGroupRow portableIGroupRow = filerds.iGroup.NewiGroupRow();

                                portableIGroupRow.FilerID = fdr.FilerID;
                                portableIGroupRow.Name = iGroupRow.Name;
                                portableIGroupRow.OSType = iGroupRow.OSType;
                                portableIGroupRow.Type = iGroupRow.Protocol;
                                // Only the exact protocol text "iSCSI" is changed to lower case;
                                // any other protocol text is stored as it is.
                                if (portableIGroupRow.Type == "iSCSI")
                                {
                                    portableIGroupRow.Type = "iscsi";
                                }

                                if (isImportedFromASUP)
                                {
                                    portableIGroupRow.Existing = true;
                                }
                                filerds.iGroup.AddiGroupRow(portableIGroupRow);
                            }
                        }
                        #endregion

                        #region --Importing Aggregate and General Information--
                        foreach (PortableModel.AggregateRow portableModelAggregateRow in portableModelControllerRow.GetAggregateRows())
                        {
                            FilerDataSet.AggregateRow aggrRow = filerds.Aggregate.NewAggregateRow();
                            // These two values are gathered across all raid groups of this
                            // aggregate: the type of the first counted drive and the total number
                            // of counted drives. They decide the aggregate's disk type and disk
                            // count at the end.
                            string diskType = string.Empty;
                            int numDisks = 0;

                            aggrRow.FilerID = fdr.FilerID;

                            // A missing aggregate name aborts the import with a message, after the
                            // controller and everything added for it so far are already in the
                            // dataset.
                            if (portableModelAggregateRow.IsNameNull())
                            {
                                AbortImporting("Aggregate name");
                                return false;
                            }
                            
                            aggrRow.Name = portableModelAggregateRow.Name;

                            // Options are applied before status. A "mirrored" key in the status
                            // string can therefore turn SyncMirrored on after the options string
                            // left it off, but status never turns it back off.
                            if (!portableModelAggregateRow.IsCommaDelimitedOptionsNull())
                            {
                                SetAggrCommaDelimitedOptions(aggrRow, portableModelAggregateRow.CommaDelimitedOptions);
                            }

                            if (!portableModelAggregateRow.IsCommaDelimitedStatusNull())
                            {
                                SetAggrCommaDelimitedStatus(aggrRow, portableModelAggregateRow.CommaDelimitedStatus);
                            }

                            // After parsing, the RAID type is upper-cased, and "RAID_DP" becomes
                            // "RAID-DP"; for example, "raid_dp" becomes "RAID-DP" and "raid4"
                            // becomes "RAID4".
                            if (!aggrRow.IsRAIDTypeNull())
                            {
                                aggrRow.RAIDType = ConvertRaidType(aggrRow.RAIDType).ToString();
                            }

                            if (!portableModelAggregateRow.IsSnapReserveNull())
                            {
                                aggrRow.SnapReserve = (short)portableModelAggregateRow.SnapReserve;
                            }

                            if (isImportedFromASUP)
                            {
                                aggrRow.ExistingObject = true;
                            }
                            filerds.Aggregate.AddAggregateRow(aggrRow);


                            // Add Volume and Volume related information
                            foreach (PortableModel.VolumeRow portableModelVolumeRow in portableModelAggregateRow.GetVolumeRows())
                            {
                                FilerDataSet.FlexVolRow volumeRow = filerds.FlexVol.NewFlexVolRow();

                                // Each volume belongs to the aggregate's controller and is placed
                                // in that controller's vfiler0, which MakeVfiler0 created above.
                                volumeRow.AggregateID = aggrRow.AggregateID;
                                volumeRow.FilerID = aggrRow.FilerID;
                                // AutoSize starts as false and is changed only when the status
                                // string holds an "autosize" entry.
                                volumeRow.AutoSize = false;
                                volumeRow.vFilerID = (int)dbHelper.GetVfiler0ID(aggrRow.FilerID);

                                // A volume with a null or empty name aborts the import with a
                                // message; everything added earlier for this controller stays in
                                // the dataset.
                                if (String.IsNullOrEmpty(portableModelVolumeRow.Name))
                                {
                                    AbortImporting("Volume name");
                                    return false;
                                }
                                
                                volumeRow.Name = portableModelVolumeRow.Name;
                                
                                if (!portableModelVolumeRow.IsSecurityStyleNull())
                                {
                                    volumeRow.SecurityStyle = portableModelVolumeRow.SecurityStyle;
                                }

                                if (!portableModelVolumeRow.IsSnapReserve_PctNull())
                                {
                                    volumeRow.SnapReserve = portableModelVolumeRow.SnapReserve_Pct/100;
                                }
                                
                                volumeRow.Size = 0;
                                if (!portableModelVolumeRow.IsProvisionedSize_BytesNull())
                                {
                                    GetContainerSize(portableModelVolumeRow.ProvisionedSize_Bytes, volumeRow.Size, volumeRow.Unit);
                                }

                                // The snapshot schedule string is parsed only when present;
                                // SetSnapSched skips strings that do not have exactly three fields
                                // and shows a message when a field fails to convert.
                                if (!portableModelVolumeRow.IsSnapSchedNull())
                                {
                                    SetSnapSched(volumeRow, portableModelVolumeRow.SnapSched);
                                }

                                // The four setting strings are applied in this order. A
                                // "securitystyle" entry in the status string therefore replaces
                                // the SecurityStyle copied from the portable column above.
                                if (!portableModelVolumeRow.IsCommaDelimitedOptionsNull())
                                {
                                    SetVolCommaDelimitedOptions(volumeRow, portableModelVolumeRow.CommaDelimitedOptions);
                                }

                                if (!portableModelVolumeRow.IsCommaDelimitedStatusNull())
                                {
                                    SetVolCommaDelimitedStatus(volumeRow, portableModelVolumeRow.CommaDelimitedStatus);
                                }

                                if (!portableModelVolumeRow.IsCommaDelimitedSnapshotAutoDeleteSettingsNull())
                                {
                                    SetVolCommaDelimitedSnapshotAutoDeleteSettings(volumeRow, portableModelVolumeRow.CommaDelimitedSnapshotAutoDeleteSettings);
                                }

                                if (!portableModelVolumeRow.IsCommaDelimitedVolAutoSizeSettingsNull())
                                {
                                    SetVolCommaDelimitedVolAutoSizeSettings(ref volumeRow, portableModelVolumeRow.CommaDelimitedVolAutoSizeSettings);
                                }

                                if (isImportedFromASUP)
                                {
                                    volumeRow.ExistingObject = true;
                                }
                                filerds.FlexVol.AddFlexVolRow(volumeRow);

                                // Qtrees and their LUNs are created under the volume added just
                                // above; each qtree row takes both the volume's controller id and
                                // its FlexVolID.
                                foreach (PortableModel.QtreeRow QtreeRow in portableModelVolumeRow.GetQtreeRows())
                                {

                                    FilerDataSet.QtreeRow portableQtreeRow = filerds.Qtree.NewQtreeRow();

                                    portableQtreeRow.FilerID = volumeRow.FilerID;
                                    portableQtreeRow.VolumeID = volumeRow.FlexVolID;

                                    // A qtree without a name aborts the import with a message,
                                    // leaving the volume and the earlier rows in place.
                                    if (QtreeRow.IsNameNull())
                                    {
                                        AbortImporting("Qtree name");
                                        return false;
                                    }
                                    portableQtreeRow.Name = QtreeRow.Name;

                                    if (!QtreeRow.IsSecurityStyleNull())
                                    {
                                        portableQtreeRow.SecurityStyle = QtreeRow.SecurityStyle;
                                    }

                                    if (isImportedFromASUP)
                                    {
                                        portableQtreeRow.ExistingObject = true;
                                    }
                                    
                                    filerds.Qtree.AddQtreeRow(portableQtreeRow);

                                    // LUNs found through a qtree keep their qtree id. The
                                    // volume-level loop below handles only LUNs with no qtree, so
                                    // no LUN is created twice.
                                    foreach (PortableModel.LunRow lunRow in QtreeRow.GetLunRows())
                                    {
                                        FilerDataSet.LUNRow portableLunRow = filerds.LUN.NewLUNRow();

                                        portableLunRow.FilerID = volumeRow.FilerID;
                                        portableLunRow.VolumeID = volumeRow.FlexVolID;
                                        portableLunRow.QtreeID = portableQtreeRow.QtreeID;

                                        // The LUN name is cut out of the full path by
                                        // ConvertLUNName, and the preset is fixed to "iGroup" for
                                        // every imported LUN.
                                        portableLunRow.Name = ConvertLUNName(lunRow.FullPath);
                                        portableLunRow.PresetValue = "iGroup";
                                        if (!lunRow.IsMultiProtocolTypeNull())
                                        {
                                            portableLunRow.Type = lunRow.MultiProtocolType;
                                        }

                                        if (!lunRow.IsSpaceReservationIsEnabledNull())
                                        {
                                            portableLunRow.Reserved = lunRow.SpaceReservationIsEnabled;
                                        }

                                        if (!lunRow.IsSize_BytesNull())
                                        {
                                            GetContainerSize(lunRow.Size_Bytes, portableLunRow.Size, portableLunRow.Unit);
                                        }

                                        if (isImportedFromASUP)
                                        {
                                            portableLunRow.ExistingObject = true;
                                        }
                                        filerds.LUN.AddLUNRow(portableLunRow);
                                        // The LUN row is added first and then edited, so the
                                        // mapping fields set below are committed together by
                                        // EndEdit, and AcceptChanges then marks the row as
                                        // unchanged.
                                        portableLunRow.BeginEdit();

                                        foreach (PortableModel.LunMappingRow portableModelLunMappingRow in lunRow.GetLunMappingRows())
                                        {
                                            // A mapping is created only when this controller has
                                            // an initiator group with the mapped name. The group's
                                            // first column is read as its id and converted to
                                            // Int16. When a LUN has several mappings, each one
                                            // gets its own mapping row, and the LUN's own iGroupID
                                            // and MappedTo end up holding the last match.
                                            string iGroupName = portableModelLunMappingRow.IGroupRow.Name;

                                            if (filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'").Length > 0)
                                            {
                                                FilerDataSet.IGroupMappedLUNRow mappedLunRow = filerds.IGroupMappedLUN.NewIGroupMappedLUNRow();

                                                mappedLunRow.LUNID = portableLunRow.LUNID;
                                                
                                                //Check if the existing LUN mapped to new created IGroup
                                                if (filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'")[0].ItemArray.Length > 0)
                                                {
                                                    mappedLunRow.iGroupID = Convert.ToInt16(filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'")[0].ItemArray[0]);
                                                }
                                                else
                                                {
                                                    mappedLunRow.iGroupID = 0;
                                                }
                                                mappedLunRow.MappedTo = iGroupName;
                                                filerds.IGroupMappedLUN.AddIGroupMappedLUNRow(mappedLunRow);
                                                portableLunRow.iGroupID = mappedLunRow.iGroupID;
                                                portableLunRow.MappedTo = iGroupName;
                                            }
                                        }
                                        portableLunRow.EndEdit();
                                        portableLunRow.AcceptChanges();
                                        LunMapCounter++;
                                    }
                                }

                                // Handles LUNs attached straight to the volume. Rows that have a
                                // qtree were already created in the qtree loop and are skipped, so
                                // each portable LUN is created once. Mapping works the same way as
                                // for qtree LUNs.
                                foreach (PortableModel.LunRow LunRow in portableModelVolumeRow.GetLunRows())
                                {
                                    if (LunRow.QtreeRow == null)
                                    {
                                        FilerDataSet.LUNRow LUNrow = filerds.LUN.NewLUNRow();

                                        LUNrow.FilerID = volumeRow.FilerID;
                                        LUNrow.VolumeID = volumeRow.FlexVolID;
                                        LUNrow.Name = ConvertLUNName(LunRow.FullPath);
                                        LUNrow.PresetValue = "iGroup";

                                        if (!LunRow.IsMultiProtocolTypeNull())
                                        {
                                            LUNrow.Type = LunRow.MultiProtocolType;
                                        }

                                        if (!LunRow.IsSpaceReservationIsEnabledNull())
                                        {
                                            LUNrow.Reserved = LunRow.SpaceReservationIsEnabled;
                                        }
                                        if (!LunRow.IsSize_BytesNull())
                                        {
                                            GetContainerSize(LunRow.Size_Bytes, LUNrow.Size, LUNrow.Unit);
                                        }

                                        if (isImportedFromASUP)
                                        {
                                            LUNrow.ExistingObject = true;
                                        }
                                        filerds.LUN.AddLUNRow(LUNrow);
                                        LUNrow.BeginEdit();

                                        foreach (PortableModel.LunMappingRow portableModelLunMappingRow in LunRow.GetLunMappingRows())
                                        {
                                            string iGroupName = portableModelLunMappingRow.IGroupRow.Name;

                                            if (filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'").Length > 0)
                                            {
                                                FilerDataSet.IGroupMappedLUNRow mappedLunRow = filerds.IGroupMappedLUN.NewIGroupMappedLUNRow();

                                                mappedLunRow.LUNID = LUNrow.LUNID;

                                                //Check if the existing LUN mapped to new created IGroup
                                                if (filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'")[0].ItemArray.Length > 0)
                                                {
                                                    mappedLunRow.iGroupID = Convert.ToInt16(filerds.iGroup.Select("FilerId = " + fdr.FilerID + " And Name = '" + iGroupName + "'")[0].ItemArray[0]);
                                                }
                                                else
                                                {
                                                    mappedLunRow.iGroupID = 0;
                                                }
                                                mappedLunRow.MappedTo = iGroupName;
                                                filerds.IGroupMappedLUN.AddIGroupMappedLUNRow(mappedLunRow);
                                                LUNrow.iGroupID = mappedLunRow.iGroupID;
                                                LUNrow.MappedTo = iGroupName;
                                            }
                                        }
                                        LUNrow.EndEdit();
                                        LUNrow.AcceptChanges();
                                        LunMapCounter++;
                                    }
                                }
                            }

                            #region --Checking raid groups of the aggregate and creating raid groups--
                            //Create RaidGroupRows only for the unique RaidGroupNumbers
                            //And then create RaidGroupDisks for each RaidGroup
                            ArrayList raidGroupNumberList = new ArrayList();
                            foreach (PortableModel.RaidGroupRow portableRaidGroupRow in portableModelAggregateRow.GetRaidGroupRows())
                            {
                                //create only unique raid group
                                if (!raidGroupNumberList.Contains(portableRaidGroupRow.RaidGroupNumber))
                                {
                                    raidGroupNumberList.Add(portableRaidGroupRow.RaidGroupNumber);

                                    FilerDataSet.RaidGroupRow raidGroupRow = filerds.RaidGroup.NewRaidGroupRow();

                                    raidGroupRow.AggregateID = aggrRow.AggregateID;
                                    if (isImportedFromASUP)
                                    {
                                        raidGroupRow.ExistingObject = true;
                                    }
                                    // RGSize counts every drive row of the portable raid group,
                                    // including drives skipped below because their type is empty
                                    // or unsupported.
                                    raidGroupRow.RGSize = portableRaidGroupRow.GetDiskDriveRows().Length;
                                    filerds.RaidGroup.AddRaidGroupRow(raidGroupRow);

                                    string diskTypeRow = null;
                                    //for each RaidGroup create raid group disks, unless using different disk types
                                    foreach (PortableModel.DiskDriveRow diskRow in portableRaidGroupRow.GetDiskDriveRows())
                                    {
                                        // Drives with an empty type are skipped. A drive whose
                                        // type lacks ATA, FC and SAS is counted only when it
                                        // reports a vendor other than the built-in vendor name; it
                                        // is then renamed to the matching VSeriesLUN name, so it
                                        // joins the entry built in the controller disk loop.
                                        diskTypeRow = GetDiskType(diskRow).ToString();

                                        if (diskTypeRow.Length != 0)
                                        {
                                            if (!Convert.ToBoolean(IsValidSDSDiskType(diskTypeRow)))// Otherwise it's vseries lun
                                            {
                                                if (!diskRow.IsImportedVendorNull() && diskRow.ImportedVendor != "GaldaLor")
                                                {
                                                    string vendor = diskRow.ImportedVendor;
                                                    long size_mb = diskRow.ImportedRightSizedCapacity_KiB / 1024;
                                                    string checksum = "Block";
                                                    long vSeriesLUNSizeMB = GetVSeriesLUNSizeMB(size_mb, checksum);
                                                    long vSeriesLUNSizeGB = vSeriesLUNSizeMB / 1024;
                                                    diskTypeRow = vendor + "_" + vSeriesLUNSizeGB + "GB_" + checksum;
                                                }
                                                else
                                                {
                                                    continue;
                                                }
                                            }

                                            // When any counted drive's type differs, ignoring
                                            // case, from the first counted type, the aggregate is
                                            // switched to advanced layout and stays that way for
                                            // the rest of the aggregate.
                                            if (!aggrRow.AdvRGLayout && diskType.Length > 0 && diskType.ToUpper() != diskTypeRow.ToUpper())
                                            {
                                                aggrRow.AdvRGLayout = true;
                                            }
                                            // Disks of the same type in one raid group share a
                                            // single RaidGroupDisks row with a count; for example,
                                            // fourteen drives of one type give one row with Disks
                                            // 14, and a single different drive adds a second row
                                            // with Disks 1.
                                            FilerDataSet.RaidGroupDisksRow[] diskrows = (FilerDataSet.RaidGroupDisksRow[])filerds.RaidGroupDisks.Select("RAIDGroupID=" + raidGroupRow.RAIDGroupID + " and disksize='" + diskTypeRow + "'");
                                            if (diskrows.Length == 1)
                                                diskrows[0].Disks += 1;//Increment count by 1
                                            else//Else create new row in RaidGroup
                                            {
                                                FilerDataSet.RaidGroupDisksRow raidGroupDiskRow = filerds.RaidGroupDisks.NewRaidGroupDisksRow();

                                                raidGroupDiskRow.RAIDGroupID = raidGroupRow.RAIDGroupID;
                                                raidGroupDiskRow.Disks = 1;
                                                raidGroupDiskRow.DiskSize = diskTypeRow;
                                                filerds.RaidGroupDisks.AddRaidGroupDisksRow(raidGroupDiskRow);
                                            }
                                            numDisks++;
                                            if (numDisks == 1)
                                                diskType = diskTypeRow;
                                        }
                                    }
                                }
                            }
                            // Only a single-type aggregate gets an overall disk type and count,
                            // and sync mirroring doubles the count; for example, seven counted
                            // drives in a mirrored aggregate give Disks 14. With advanced layout,
                            // these columns keep whatever value they had before this point.
                            if (!aggrRow.AdvRGLayout)
                            {
                                aggrRow.DiskType = diskType;
                                if (aggrRow.SyncMirrored)
                                {
                                    aggrRow.Disks = numDisks * 2;
                                }
                                else
                                {
                                    aggrRow.Disks = numDisks;
                                }
                            }
                            #endregion
                        }
                        #endregion

                        // Moves to the next position, so the controller that follows takes the
                        // partner branch.
                        FilerIndex++;
                    }

                    #region Advanced Shelve Layout with Channel

                    //Common disk shelves reading functionality
                    ArrayList shelfNames = new ArrayList();
                    ArrayList stackIdMappings = new ArrayList();
                    // Shelves are processed after every controller of the system, so both
                    // controller system ids and their ports exist before a shelf is mapped.
                    foreach (PortableModel.ShelfRow ShelfRow in portableModelStorageSystemRow.GetShelfRows())
                    {
                        string DiskType = string.Empty;
                        int ShelfID = 1;

                        // Shelves without drive rows are skipped entirely. Otherwise the shelf's
                        // disk type comes from its first drive, and a type lacking ATA, FC and SAS
                        // shows a message and skips the shelf.
                        if (ShelfRow.GetDiskDriveRows().Length != 0)//The if condition is added for support PartitionedNEW, where the Shelf contains ApplianceRow atfer the import step.
                        {

                            //Prepare Shelf information
                            PortableModel.DiskDriveRow diskRow = ShelfRow.GetDiskDriveRows()[0];
                            DiskType = GetDiskType(diskRow).ToString();
                            if (!Convert.ToBoolean(IsValidSDSDiskType(DiskType)))
                            {
                                MessageBox.Show(DiskType + " is not supported. Shelf is skipped");
                                continue;
                            }

                            PortableModel.DiskDriveRow[] diskrows = ShelfRow.GetDiskDriveRows();
                            // The shelf number defaults to 1 and is taken from the first drive
                            // when that drive reports one; the other drives are not checked for
                            // agreement.
                            if (!diskrows[0].IsImportedShelfNumberNull())
                                ShelfID = diskrows[0].ImportedShelfNumber;

                            if (DiskType.Length != 0)
                            {
                                //Channel information for the disk shelves
                                CommaDelimitedDictionary delimitedChannel = new CommaDelimitedDictionary(ShelfRow.ImportedChannel);

                                bool internalStorage = false;
                                // PCS enclosures are added as seperate Shelf Model in Software Repository table so need to handle
                                if (isImportedFromASUP && (ShelfRow.ImportedModelIdentifier == "DS20-ESAS") | (ShelfRow.ImportedModelIdentifier == "DS12-ESAS"))
                                {
                                    internalStorage = true;
                                }
                                
                                if (delimitedChannel.ContainsKey("EMBEDDED") && delimitedChannel["EMBEDDED"].ToLower() == "true")//If diskshelf is a internal storage
                                {
                                    internalStorage = true;
                                }

                                // Internal storage creates no shelf row; its disk type and drive
                                // count go onto the storage system row instead, so a later
                                // internal shelf in the same system replaces these values.
                                if (internalStorage)
                                {
                                    storageSystemRow.BeginEdit();
                                    storageSystemRow.FAS2000OnboardDiskType = DiskType;
                                    storageSystemRow.FAS2000DiskCount = Convert.ToString(ShelfRow.GetDiskDriveRows().Length);
                                    storageSystemRow.EndEdit();
                                }
                                else
                                {
                                    FilerDataSet.DiskShelfRow diskShelfRow = filerds.DiskShelf.NewDiskShelfRow();
                                    diskShelfRow.DiskType = DiskType;
                                    // The model name comes through the portable shelf's link to
                                    // its reference model row; that link must be set, or reading
                                    // ShelfName raises a NullReferenceException.
                                    diskShelfRow.ShelfModel = ShelfRow.ShelfModel.ShelfName;

                                    // DISK SHELF ADDITION
                                    if (diskShelfRow.ShelfModel == "DS4243")
                                    {
                                        if (diskShelfRow.DiskType.Contains("SAS"))
                                            diskShelfRow.ShelfModel = "DS4243 SAS";
                                        else
                                            diskShelfRow.ShelfModel = "DS4243 SATA";
                                    }
                                    // Module type and stack type are chosen by the first substring
                                    // that matches, in this order. A model name that matches none
                                    // of them leaves the module type unset and the stack type
                                    // empty.
                                    string shelfType = string.Empty;
                                    if (diskShelfRow.ShelfModel.Contains("DS4243"))
                                    {
                                        diskShelfRow.ShelfModuleType = "IOM3";
                                        shelfType = "DS4243";
                                    }
                                    else if (diskShelfRow.ShelfModel.Contains("FC"))
                                    {
                                        diskShelfRow.ShelfModuleType = "ESH4";
                                        shelfType = "DS14 FC";
                                    }
                                    else if (diskShelfRow.ShelfModel.Contains("AT"))
                                    {
                                        diskShelfRow.ShelfModuleType = "AT-FCX";
                                        shelfType = "DS14 ATA";
                                    }
                                    else if (diskShelfRow.ShelfModel.Contains("DiskShelf14-HA"))
                                    {
                                        diskShelfRow.ShelfModuleType = "ESH4";
                                        shelfType = "DS14 FC";
                                    }

                                    diskShelfRow.ClusterID = storageSystemRow.ClusterID;
                                    diskShelfRow.CabinetSlot =  0;
                                    diskShelfRow.Cabinet =  1;
                                    diskShelfRow.Disks = (ushort)ShelfRow.GetDiskDriveRows().Length;
                                    // The shelf starts with no stack (-1), cabinet 1 and slot 0.
                                    // The stack id is replaced only when a primary-controller
                                    // channel is found, and cabinet and slot only through
                                    // AutoAssignShelveLocation below.
                                    diskShelfRow.StackID = -1;

                                    diskShelfRow.ShelfID = (ushort)ShelfID;

                                    Int64 foundStackRowStackID = -1;

                                    // The first shelf on a given primary channel creates a new
                                    // stack, numbered by DBHelper.getNextStackNumberInCluster,
                                    // with location "A" and marked as existing. Later shelves on
                                    // the same channel find that stack's id through the saved
                                    // mappings.
                                    if (delimitedChannel.ContainsKey(ChannelA) && delimitedChannel[ChannelA] != null)
                                    {
                                        if (shelfNames.Contains(delimitedChannel[ChannelA]) == false)
                                        {
                                            //Stack is not found, needs to be created
                                            FilerDataSet.ShelfStackRow shelfStackRow = filerds.ShelfStack.NewShelfStackRow();

                                            shelfStackRow.ClusterID = storageSystemRow.ClusterID;
                                            shelfStackRow.StackNumber = (Int16)dbHelper.getNextStackNumberInCluster(storageSystemRow.ClusterID);
                                            shelfStackRow.LocationAB = "A";
                                            shelfStackRow.StackType = shelfType;
                                            shelfStackRow.existing = true;

                                            foundStackRowStackID = shelfStackRow.StackID;

                                            stackIdMappings.Add(delimitedChannel[ChannelA] + "=" + shelfStackRow.StackID);

                                            shelfNames.Add(delimitedChannel[ChannelA]);

                                            filerds.ShelfStack.AddShelfStackRow(shelfStackRow);

                                        }
                                        else
                                        {
                                            foreach (string shelfName in stackIdMappings)
                                            {
                                                // The substring test only narrows the search;
                                                // parsing the mapping string as a dictionary and
                                                // looking up the exact channel key confirms the
                                                // match, and the last matching mapping wins.
                                                if (shelfName.Contains(delimitedChannel[ChannelA]))
                                                {
                                                    CommaDelimitedDictionary delimitedStackNames = new CommaDelimitedDictionary(shelfName);
                                                    if (delimitedStackNames.ContainsKey(delimitedChannel[ChannelA]) && delimitedStackNames[delimitedChannel[ChannelA]] != null)
                                                        foundStackRowStackID = Convert.ToInt64(delimitedStackNames[delimitedChannel[ChannelA]]);
                                                }
                                            }
                                        }
                                    }
                                    // The shelf keeps stack id -1 when the channel has no entry
                                    // for the primary controller.
                                    diskShelfRow.StackID = (int)foundStackRowStackID;
                                    // Shelves reachable from the primary controller are wired to
                                    // ports and placed by location. The channel value for the
                                    // primary id becomes stack port A and the value for the
                                    // partner id becomes port B, where each value may be
                                    // "port|altport".
                                    if (delimitedChannel.ContainsKey(ChannelA))
                                    {
                                        FilerDataSet.ShelfStackRow shelfStackRow = filerds.ShelfStack.FindByStackID((int)foundStackRowStackID);
                                        String filerChannelA = delimitedChannel[ChannelA].ToString();
                                        String filerChannelB = string.Empty;
                                        if (delimitedChannel.ContainsKey(ChannelB))
                                        {
                                            filerChannelB = delimitedChannel[ChannelB].ToString();
                                        }

                                        MapStackWithPort(shelfStackRow, filerChannelA, filerChannelB, storageSystemRow.PrimaryFilerID, storageSystemRow.PartnerFilerID, filerds);

                                        diskShelfRow.ShelfID = (UInt16)ShelfID;
                                        // Placement counts only the shelves already added to the
                                        // storage system, because the current shelf is added to
                                        // its table after this call, so each new shelf goes after
                                        // the last one placed.
                                        AutoAssignShelveLocation(diskShelfRow, storageSystemRow);

                                        if (isImportedFromASUP)
                                        {
                                            diskShelfRow.Existing = true;
                                        }
                                    }

                                    // Every supported, non-internal shelf is added, including one
                                    // without a primary channel, which keeps stack -1, cabinet 1
                                    // and slot 0.
                                    filerds.DiskShelf.AddDiskShelfRow(diskShelfRow);
                                }
                            }
                        }
                    }

                    #endregion

                    // Disk allocations are recalculated once per system, after all disks and
                    // shelves exist: for the primary controller always, and for the partner only
                    // when the system is clustered.
                    dbHelper.UpdateDiskAllocations(storageSystemRow.PrimaryFilerID);

                    if (storageSystemRow.Clustered)
                    {
                        dbHelper.UpdateDiskAllocations(storageSystemRow.PartnerFilerID);
                    }

                    StorageSystemNo++;
                }
            }
            return true;
        }

        /// <summary>
        /// Reads the options string through CommaDelimitedDictionary using lower-case keys, and
        /// only keys that are present with non-null values change the row. raidsize goes through
        /// Convert.ToInt32, so non-numeric text throws a FormatException. syncmirrored is true only
        /// for the exact text "on", and any other value sets it to false.
        /// </summary>
        private void SetAggrCommaDelimitedOptions(FilerDataSet.AggregateRow aggregateRow, string aggrCommaDelimitedOptions)
        {
            CommaDelimitedDictionary aggrOptionssDelimitedLicenses = new CommaDelimitedDictionary(aggrCommaDelimitedOptions);

            if (aggrOptionssDelimitedLicenses.ContainsKey("raidsize"))
            {
                if (aggrOptionssDelimitedLicenses["raidsize"] != null)
                {
                    aggregateRow.RGSize = Convert.ToInt32(aggrOptionssDelimitedLicenses["raidsize"].ToString());
                }
            }

            if (aggrOptionssDelimitedLicenses.ContainsKey("raidtype"))
            {
                if (aggrOptionssDelimitedLicenses["raidtype"] != null)
                {
                    aggregateRow.RAIDType = aggrOptionssDelimitedLicenses["raidtype"].ToString();
                }
            }

            if (aggrOptionssDelimitedLicenses.ContainsKey("syncmirrored"))
            {
                if (aggrOptionssDelimitedLicenses["syncmirrored"] != null)
                {
                    if (aggrOptionssDelimitedLicenses["syncmirrored"].ToString() == "on")
                    {
                        aggregateRow.SyncMirrored = true;
                    }
                    else
                    {
                        aggregateRow.SyncMirrored = false;
                    }
                }
            }

            if (aggrOptionssDelimitedLicenses.ContainsKey("snaplock"))
            {
                if (aggrOptionssDelimitedLicenses["snaplock"] != null)
                {
                    aggregateRow.SnapLock = aggrOptionssDelimitedLicenses["snaplock"].ToString();
                }
            }
        }

        /// <summary>
        /// Only the presence of a key matters and values are ignored. "aggr" marks the root
        /// aggregate and "mirrored" turns on sync mirroring, and neither key can turn a flag off.
        /// </summary>
        private void SetAggrCommaDelimitedStatus(FilerDataSet.AggregateRow aggregateRow, string aggrCommaDelimitedStatus)
        {
            CommaDelimitedDictionary aggrStatusDelimitedLicenses = new CommaDelimitedDictionary(aggrCommaDelimitedStatus);

            if (aggrStatusDelimitedLicenses.ContainsKey("aggr"))
            {
                aggregateRow.RootAggr = true;
            }

            if (aggrStatusDelimitedLicenses.ContainsKey("mirrored"))
            {
                aggregateRow.SyncMirrored = true;
            }
        }

        /// <summary>
        /// Each on/off option is true only for the exact value "on", and any other value present
        /// sets it to false; options that are absent leave the column unchanged. A guarantee of
        /// "volume" is kept, and any other value becomes "none".
        /// </summary>
        private void SetVolCommaDelimitedOptions(FilerDataSet.FlexVolRow volumeRow, string volCommaDelimitedOptions)
        {
            CommaDelimitedDictionary volOptionsDelimitedLicenses = new CommaDelimitedDictionary(volCommaDelimitedOptions);

            if (volOptionsDelimitedLicenses.ContainsKey("nosnap"))
            {
                if (volOptionsDelimitedLicenses["nosnap"] != null)
                {
                    if (volOptionsDelimitedLicenses["nosnap"].ToString() == "on")
                    {
                        volumeRow.NoSnap = true;
                    }
                    else
                    {
                        volumeRow.NoSnap = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("no_atime_update"))
            {
                if (volOptionsDelimitedLicenses["no_atime_update"] != null)
                {
                    if (volOptionsDelimitedLicenses["no_atime_update"].ToString() == "on")
                    {
                        volumeRow.NoATimeUpdate = true;
                    }
                    else
                    {
                        volumeRow.NoATimeUpdate = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("nosnapdir"))
            {
                if (volOptionsDelimitedLicenses["nosnapdir"] != null)
                {
                    if (volOptionsDelimitedLicenses["nosnapdir"].ToString() == "on")
                    {
                        volumeRow.NoSnapDir = true;
                    }
                    else
                    {
                        volumeRow.NoSnapDir = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("create_ucode"))
            {
                if (volOptionsDelimitedLicenses["create_ucode"] != null)
                {
                    if (volOptionsDelimitedLicenses["create_ucode"].ToString() == "on")
                    {
                        volumeRow.CreateUcode = true;
                    }
                    else
                    {
                        volumeRow.CreateUcode = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("convert_ucode"))
            {
                if (volOptionsDelimitedLicenses["convert_ucode"] != null)
                {
                    if (volOptionsDelimitedLicenses["convert_ucode"].ToString() == "on")
                    {
                        volumeRow.ConvertUcode = true;
                    }
                    else
                    {
                        volumeRow.ConvertUcode = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("nvfail"))
            {
                if (volOptionsDelimitedLicenses["nvfail"] != null)
                {
                    if (volOptionsDelimitedLicenses["nvfail"].ToString() == "on")
                    {
                        volumeRow.NVFail = true;
                    }
                    else
                    {
                        volumeRow.NVFail = false;
                    }
                }
            }

            if (volOptionsDelimitedLicenses.ContainsKey("guarantee"))
            {
                if (volOptionsDelimitedLicenses["guarantee"] != null)
                {
                    if (volOptionsDelimitedLicenses["guarantee"].ToString() == "volume")
                    {
                        volumeRow.Guarantee = "volume";
                    }
                    else
                    {
                        volumeRow.Guarantee = "none";
                    }
                }
            }

            #region To support reading in 8.0 vol autogrow options and mapping to 7.3~7.2
            
            // A non-empty try_first value is stored and also turns on VolumeAutoGrow, because its
            // presence shows that growth is configured; an empty value sets TryFirst but leaves
            // autogrow unchanged.
            if (volOptionsDelimitedLicenses.ContainsKey("try_first"))
            {
                if (volOptionsDelimitedLicenses["try_first"] != null)
                {
                    volumeRow.TryFirst = volOptionsDelimitedLicenses["try_first"].ToString();
                    //As this information is available software will turn on Volume AutoGrow
                    if (!string.IsNullOrEmpty(volumeRow.TryFirst))
                    {
                        volumeRow.VolumeAutoGrow = true;
                    }
                }
            }
            #endregion

            if (volOptionsDelimitedLicenses.ContainsKey("fractional_reserve"))
            {
                if (volOptionsDelimitedLicenses["fractional_reserve"] != null)
                {
                    volumeRow.FractionalReserve = Convert.ToDouble(volOptionsDelimitedLicenses["fractional_reserve"].ToString());
                }
            }
        }

        /// <summary>
        /// Security style and SIS schedule are copied as text. autosize and sis use
        /// Convert.ToBoolean, which accepts "True" or "False" in any letter case and throws a
        /// FormatException on any other text.
        /// </summary>
        private void SetVolCommaDelimitedStatus(FilerDataSet.FlexVolRow volumeRow, string volCommaDelimitedStatus)
        {
            CommaDelimitedDictionary volStatusDelimitedLicenses = new CommaDelimitedDictionary(volCommaDelimitedStatus);
            
            if (volStatusDelimitedLicenses.ContainsKey("securitystyle"))
            {
                if (volStatusDelimitedLicenses["securitystyle"] != null)
                {
                    volumeRow.SecurityStyle = volStatusDelimitedLicenses["securitystyle"].ToString();
                }
            }

            if (volStatusDelimitedLicenses.ContainsKey("autosize"))
            {
                if (volStatusDelimitedLicenses["autosize"] != null)
                {
                    volumeRow.AutoSize = Convert.ToBoolean(volStatusDelimitedLicenses["autosize"].ToString());
                }
            }

            if (volStatusDelimitedLicenses.ContainsKey("sis"))
            {
                if (volStatusDelimitedLicenses["sis"] != null)
                {
                    volumeRow.SIS = Convert.ToBoolean(volStatusDelimitedLicenses["sis"].ToString());
                }
            }

            if (volStatusDelimitedLicenses.ContainsKey("sis_schedule"))
            {
                if (volStatusDelimitedLicenses["sis_schedule"] != null)
                {
                    volumeRow.SIS_Schedule = volStatusDelimitedLicenses["sis_schedule"].ToString();
                }
            }
        }

        private void SetVolCommaDelimitedSnapshotAutoDeleteSettings(FilerDataSet.FlexVolRow volumeRow, string volCommaDelimitedSnapshotAutoDeleteSettings)
        {
            CommaDelimitedDictionary volSDSettingsDelimitedLicenses = new CommaDelimitedDictionary(volCommaDelimitedSnapshotAutoDeleteSettings);

            if (volSDSettingsDelimitedLicenses.ContainsKey("commitment"))
            {
                if (volSDSettingsDelimitedLicenses["commitment"] != null)
                {
                    volumeRow.Commitment = volSDSettingsDelimitedLicenses["commitment"].ToString();
                }
            }

            if (volSDSettingsDelimitedLicenses.ContainsKey("trigger"))
            {
                if (volSDSettingsDelimitedLicenses["trigger"] != null)
                {
                    volumeRow.Trigger = volSDSettingsDelimitedLicenses["trigger"].ToString();
                }
            }

            if (volSDSettingsDelimitedLicenses.ContainsKey("deleteorder"))
            {
                if (volSDSettingsDelimitedLicenses["deleteorder"] != null)
                {
                    volumeRow.DeleteOrder = volSDSettingsDelimitedLicenses["deleteorder"].ToString();
                }
            }

            if (volSDSettingsDelimitedLicenses.ContainsKey("defer_delete"))
            {
                if (volSDSettingsDelimitedLicenses["defer_delete"] != null)
                {
                    volumeRow.DeferDelete = volSDSettingsDelimitedLicenses["defer_delete"].ToString();
                }
            }

            if (volSDSettingsDelimitedLicenses.ContainsKey("prefix"))
            {
                if (volSDSettingsDelimitedLicenses["prefix"] != null)
                {
                    volumeRow.Prefix = volSDSettingsDelimitedLicenses["prefix"].ToString();
                }
            }

            if (volSDSettingsDelimitedLicenses.ContainsKey("target_free_space"))
            {
                if (volSDSettingsDelimitedLicenses["target_free_space"] != null)
                {
                    // A percent sign is removed before the Int16 conversion; for example, "20%"
                    // becomes 20.
                    volumeRow.TargetFreeSpace = Convert.ToInt16((volSDSettingsDelimitedLicenses["target_free_space"].Replace("%", string.Empty)));
                }
            }

            // Any autodelete setting with a value, or a target free space above zero, turns
            // SnapshotAutoDelete on. The non-short-circuit operator evaluates every test, and
            // nothing here ever turns the flag off.
            if (!string.IsNullOrEmpty(volumeRow.Commitment) |
                !string.IsNullOrEmpty(volumeRow.Trigger) |
                !string.IsNullOrEmpty(volumeRow.DeleteOrder) |
                !string.IsNullOrEmpty(volumeRow.DeferDelete) |
                !string.IsNullOrEmpty(volumeRow.Prefix) |
                volumeRow.TargetFreeSpace > 0)
            {
                volumeRow.SnapshotAutoDelete = true;
            }
        }

        /// <summary>
        /// Copies the four autosize values as text, for whichever keys are present with non-null
        /// values; none of them is read as a number here.
        /// </summary>
        private void SetVolCommaDelimitedVolAutoSizeSettings(ref FilerDataSet.FlexVolRow volumeRow, string volCommaDelimitedVolAutoSizeSettings)
        {
            CommaDelimitedDictionary volVolAutosizeSettings = new CommaDelimitedDictionary(volCommaDelimitedVolAutoSizeSettings);

            if (volVolAutosizeSettings.ContainsKey("volumeautogrowmax"))
            {
                if (volVolAutosizeSettings["volumeautogrowmax"] != null)
                {
                    volumeRow.VolumeAutoGrowMax = volVolAutosizeSettings["volumeautogrowmax"].ToString();
                }
            }

            if (volVolAutosizeSettings.ContainsKey("volumeautogrowmaxunit"))
            {
                if (volVolAutosizeSettings["volumeautogrowmaxunit"] != null)
                {
                    volumeRow.VolumeAutoGrowMaxUnit = volVolAutosizeSettings["volumeautogrowmaxunit"].ToString();
                }
            }

            if (volVolAutosizeSettings.ContainsKey("volumeautogrowincrement"))
            {
                if (volVolAutosizeSettings["volumeautogrowincrement"] != null)
                {
                    volumeRow.VolumeAutoGrowIncrement = volVolAutosizeSettings["volumeautogrowincrement"].ToString();
                }
            }

            if (volVolAutosizeSettings.ContainsKey("volumeautogrowincrementunit"))
            {
                if (volVolAutosizeSettings["volumeautogrowincrementunit"] != null)
                {
                    volumeRow.VolumeAutoGrowIncrementUnit = volVolAutosizeSettings["volumeautogrowincrementunit"].ToString();
                }
            }
        }
        #endregion

        #region Helper Methods
        /// <summary>
        /// Only shows the message, with the missing item as the caption; each caller returns false
        /// itself right after calling it.
        /// </summary>
        private void AbortImporting(string name)
        {
            MessageBox.Show(name + " is missing. Importer can not import the information completely!", name);
        }

        /// <summary>
        /// Determines the disk type from the drive model (SDS drive name, part number, part description)
        /// or falls back to the imported model identifier.
        /// </summary>
        /// <param name="diskRow"></param>
        /// <returns></returns>
        private object GetDiskType(PortableModel.DiskDriveRow diskRow)
        {
            // Falls back in order: the reference drive's name, then a type mapped from its part
            // number, then its part description, then the drive's imported model identifier. The
            // result is an empty string when the drive has neither a drive model nor an
            // identifier.
            string diskType = string.Empty;
            
            //Set DiskType (drivemodel)
            if (diskRow.DriveModel != null)
            {
                if (!diskRow.DriveModel.IsSDS_DriveNameNull())
                {
                    diskType = diskRow.DriveModel.SDS_DriveName;
                }
                else
                {
                    diskType = GetDiskTypeFromPartnumber(diskRow.DriveModel.PartNumber).ToString();

                    if (diskType.Length == 0)
                    {
                        diskType = diskRow.DriveModel.PartDescription;
                    }
                }
            }
            else if (!diskRow.IsImportedModelIdentifierNull())
            {
                diskType = diskRow.ImportedModelIdentifier;
            }

            return diskType;
        }

        /// <summary>
        /// Tests for the substrings "ATA", "FC" and "SAS", case-sensitively, and returns a boxed
        /// bool, which is why callers use dynamic or Convert.ToBoolean. For example, "144FC10K" and
        /// "500SATA" pass, while "sas300" fails.
        /// </summary>
        private object IsValidSDSDiskType(string disktype)
        {
            if (disktype.Contains("ATA"))
            {
                return true;
            }
            else if (disktype.Contains("FC"))
            {
                return true;
            }
            else if (disktype.Contains("SAS"))
            {
                return true;
            }

            return false;
        }


        /// <summary>
        /// Maps a part number to a disk type
        /// </summary>
        /// <param name="partnumber"></param>
        /// <returns></returns>
        private object GetDiskTypeFromPartnumber(string partnumber)
        {
            string diskType = string.Empty;

            // An exact part number match picks the type; any other part number leaves the result
            // empty, which makes GetDiskType fall back to the part description.
            switch (partnumber)
            {
                case "X280B": diskType = "250ATA"; break;               // 250GB
                case "X282B": diskType = "500ATA"; break;               // 500GB
                case "X283B": diskType = "750ATA"; break;               // 750GB
                case "X298A": diskType = "1000ATA"; break;              // 1000GB

                case "X431A": diskType = "500ATA"; break;               // 500GB
                case "X432A": diskType = "750ATA"; break;               // 750GB
                case "X433A": diskType = "1000ATA"; break;              // 1000GB

                case "X262A": diskType = "250ATA"; break;               // 250GB
                case "X266A": diskType = "320ATA"; break;               // 320GB

                case "X272A": diskType = "72FC10K"; break;              // 72GB 10K
                case "X273A": diskType = "72FC15K"; break;              // 72GB 15K
                case "X274B": diskType = "144FC10K"; break;             // 144GB 10K
                case "X278A": diskType = "144FC15K"; break;             // 144GB 15K
            }
            return diskType;
        }

        /// <summary>
        /// Only the first matching rule applies: a trailing "HA" is removed, otherwise a trailing
        /// "C" or "c", otherwise everything from the first hyphen onward. For example, "X200HA" and
        /// "X200c" both become "X200", "X200-A" becomes "X200", and "X200HA-C" becomes "X200HA-".
        /// </summary>
        private string ConvertToSDSModelName(string portableModelName)
        {
            //Convert HA and C models to standard models

            int strlen = portableModelName.Length;

            if (portableModelName.EndsWith("HA"))
            {
                portableModelName = portableModelName.Remove(strlen - 2, 2);
            }
            else if (portableModelName.EndsWith("C") | portableModelName.EndsWith("c"))
            {
                portableModelName = portableModelName.Remove(strlen - 1, 1);
            }
            else if (portableModelName.Contains("-"))
            {
                portableModelName = portableModelName.Substring(0, portableModelName.IndexOf("-"));
            }

            return portableModelName;
        }

        /// <summary>
        /// Creates onboard Ethernet ports named "e0" plus a letter, one for each Ethernet port the
        /// platform reports, and gives each one a network interface in the controller's default IP
        /// space; a platform with four ports gets e0a through e0d. Existing ports and interfaces
        /// are left as they are, so calling this again adds nothing twice.
        /// </summary>
        private void MakeEthernetPort(FilerDataSet filerDS, FilerDataSet.FilerRow fdr)
        {
            GaldaLor.Synergy.Data.DM.PlatformModelRow platformModelRow = SynergyDataManager.GetGaldaLorPlatform(fdr.Model);

            if (platformModelRow != null)
            {
                int ethernetPortCount = platformModelRow.EthernetPortCount;

                DBHelper dbHelper = new DBHelper(filerDS);

                for (int EPort = 1; EPort <= ethernetPortCount; EPort++)
                {
                    // NumberTOPortLetter returns an empty string beyond ten, so an eleventh port
                    // would be named "e0"; the existence check keeps any further ports from
                    // repeating that name.
                    if (filerDS.FilerPort.Select("PortName = 'e0" + NumberTOPortLetter(EPort) + "' AND FilerID = " + fdr.FilerID).Length == 0)
                        filerDS.FilerPort.AddFilerPortRow(fdr, "e0" + NumberTOPortLetter(EPort), "Ethernet", string.Empty, string.Empty, false, 0, null);

                    if (filerDS.NetworkInterface.Select("Name = 'e0" + NumberTOPortLetter(EPort) + "' AND FilerID = " + fdr.FilerID).Length == 0)
                    {
                        FilerDataSet.NetworkInterfaceRow networkInterfaceRow = null;
                        networkInterfaceRow = filerDS.NetworkInterface.NewNetworkInterfaceRow();
                        networkInterfaceRow.Name = "e0" + NumberTOPortLetter(EPort);
                        networkInterfaceRow.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID);
                        networkInterfaceRow.InterfaceType = 300;
                        networkInterfaceRow.VLANTag = -1;
                        networkInterfaceRow.vifID = -1;
                        networkInterfaceRow.FilerID = fdr.FilerID;
                        filerDS.NetworkInterface.AddNetworkInterfaceRow(networkInterfaceRow);
                    }


                }
                //FAS3100 and above have e0M Management Port
                if (platformModelRow.Name.Contains("FAS31") &&
                    filerDS.NetworkInterface.Select("Name = 'e0M' AND FilerID = " + fdr.FilerID).Length == 0)
                {
                    FilerDataSet.NetworkInterfaceRow networkInterfaceRow = null;

                    networkInterfaceRow = filerDS.NetworkInterface.NewNetworkInterfaceRow();
                    networkInterfaceRow.Name = "e0M";
                    networkInterfaceRow.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID);
                    networkInterfaceRow.InterfaceType = 300;
                    networkInterfaceRow.VLANTag = -1;
                    networkInterfaceRow.vifID = -1;
                    networkInterfaceRow.FilerID = fdr.FilerID;
                    filerDS.NetworkInterface.AddNetworkInterfaceRow(networkInterfaceRow);
                }
            }



        }

        /// <summary>
        /// Converts the raid type to upper case, RAID_DP becomes RAID-DP
        /// </summary>
        /// <param name="raidtype"></param>
        /// <returns></returns>
        private object ConvertRaidType(string raidtype)
        {
            // Upper-cases the type and returns it as an object, which the caller converts back
            // with ToString before storing it.
            string convertedRaidType = raidtype.ToUpper();

            if (convertedRaidType == "RAID_DP")
            {
                convertedRaidType = ("RAID-DP");
            }
            return convertedRaidType;
        }

        /// <summary>
        /// Extracts the LUN name from a LUN full path
        /// </summary>
        /// <param name="LunFullPath"></param>
        /// <returns></returns>
        private string ConvertLUNName(string LunFullPath)
        {
            string LUNName = LunFullPath;

            string[] stringSeperators = new string[] { "/" };

            if (LunFullPath.StartsWith("/vol/"))
            {
                string[] strLunNameParts = LunFullPath.Split(stringSeperators, StringSplitOptions.RemoveEmptyEntries);

                if (strLunNameParts.Length == 4 | strLunNameParts.Length == 5)
                {
                    LUNName = strLunNameParts[strLunNameParts.Length - 1];

                    LUNName = LUNName.Replace("{", string.Empty);
                    LUNName = LUNName.Replace("}", string.Empty);
                }
            }
            return LUNName;
        }

        /// <summary>
        /// Maps 1 to "a" through 10 to "j" by switching on the number minus one; zero, negative
        /// numbers and numbers above ten give an empty string, so port names built from them have
        /// no letter.
        /// </summary>
        public string NumberTOPortLetter(long num)
        {
            long index = num;

            if (index <= 10 && index >= 1)
            {
                switch (index - 1)
                {
                    case 0: return "a";
                    case 1: return "b";
                    case 2: return "c";
                    case 3: return "d";
                    case 4: return "e";
                    case 5: return "f";
                    case 6: return "g";
                    case 7: return "h";
                    case 8: return "i";
                    case 9: return "j";
                }
            }
            return string.Empty;
        }

        /// <summary>
        /// Adds onboard FC initiator ports named "0" plus a letter, one for each FC port the
        /// platform reports, skipping any names that already exist; a platform with two ports gets
        /// "0a" and "0b".
        /// </summary>
        private void MakeFCPort(FilerDataSet filerDS, FilerDataSet.FilerRow fdr)
        {
            GaldaLor.Synergy.Data.DM.PlatformModelRow platformModelRow = SynergyDataManager.GetGaldaLorPlatform(fdr.Model);

            if (platformModelRow != null)
            {
                int fcPortCount = platformModelRow.FCPortCount;

                DBHelper dbHelper = new DBHelper(filerDS);

                string fcPortName = null;
                FilerDataSet.FilerPortRow[] fdsFCPorts = null;

                for (int FCPort = 1; FCPort <= fcPortCount; FCPort++)
                {
                    fcPortName = "0" + NumberTOPortLetter(FCPort);

                    fdsFCPorts = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("PortName = '" + fcPortName + "' and FilerID = " + fdr.FilerID);

                    if (fdsFCPorts.Length == 0)
                    {
                        filerDS.FilerPort.AddFilerPortRow(fdr, fcPortName, "FC", string.Empty, "Initiator", false, 0, null);
                    }
                }

                // Platforms whose name contains the checked model get a SAS initiator port "0d",
                // added without checking whether one already exists.
                if (platformModelRow.Name.Contains("FAS2040"))
                {
                    filerDS.FilerPort.AddFilerPortRow(fdr, "0d", "SAS", string.Empty, "Initiator", false, 0, null);
                }

                // For the two exact platform names listed, an existing "0a" port is renamed "0c",
                // and AcceptChanges marks the renamed row as unchanged.
                if (platformModelRow.Name == "FAS250" || platformModelRow.Name == "FAS270")
                {
                    fdsFCPorts = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("PortName = '0a' AND FilerID = " + fdr.FilerID);

                    if (fdsFCPorts.Length > 0)
                    {
                        fdsFCPorts[0].PortName = "0c";
                        fdsFCPorts[0].AcceptChanges();
                    }
                }
            }
        }

        /// <summary>
        /// This method helps for making the size into KB, MB, GB
        /// </summary>
        /// <param name="provisionedSize_Bytes"></param>
        /// <param name="size"></param>
        /// <param name="unit"></param>
        private void GetContainerSize(long provisionedSize_Bytes, long size, string unit)
        {
            // Divides the byte count by 1024 to get kilobytes and divides again for each step that
            // stays above 1024, picking the unit to match; for example, 5,368,709,120 bytes give
            // 5,242,880, then 5,120, then 5 with unit "GB".
            size = provisionedSize_Bytes / 1024;

            if (size > 1024)
            {
                size = size / 1024;
                if (size > 1024)
                {
                    size = size / 1024;
                    unit = "GB";
                }
                else
                {
                    unit = "MB";
                }
            }
            else
            {
                unit = "KB";
            }
        }


        /// <summary>
        /// This method helps to store Volume snapshot schedules for each volume.
        /// </summary>
        /// <param name="volumeRow"></param>
        /// <param name="volSnapSched"></param>
        private void SetSnapSched(FilerDataSet.FlexVolRow volumeRow, string volSnapSched)
        {
            if (!string.IsNullOrEmpty(volSnapSched))
            {
                try
                {
                    string[] snapstrings = new string[] { " " };
                    string[] snapsched = volSnapSched.Split(snapstrings, StringSplitOptions.RemoveEmptyEntries);
                    if (snapsched.Length == 3)
                    {
                        volumeRow.WeeklySnapshots = System.Convert.ToUInt16(snapsched[0]);
                        volumeRow.NightlySnapshots = System.Convert.ToUInt16(snapsched[1]);
                        volumeRow.HourlySnapshots = System.Convert.ToUInt16(snapsched[2].Substring(0, 1));
                        string hourlyshelduler = snapsched[2].Remove(0, 1);
                        volumeRow.HourlySchedule = hourlyshelduler.Replace("@", string.Empty);
                    }
                }

                catch (Exception)
                {
                    System.Windows.Forms.MessageBox.Show("System can not retrieve Snap Schedule information for Volume " + volumeRow.Name, "Info");
                }
            }
        }

        /// <summary>
        /// Places a new shelf after the shelf with the highest cabinet and, within that cabinet,
        /// the highest slot. It adds that shelf's rack units and skips past the controllers' rack
        /// units at slot 18. The first shelf of a system goes to cabinet 1, slot 0.
        /// </summary>
        private void AutoAssignShelveLocation(FilerDataSet.DiskShelfRow diskShelfRow, FilerDataSet.StorageSystemRow srow)
        {
            if (srow.GetDiskShelfRows().Length == 0)
            {
                diskShelfRow.Cabinet = 1;
                diskShelfRow.CabinetSlot = 0;
                return;
            }

            FilerDataSet.DiskShelfRow maxCabDisk = null;
            FilerDataSet.DiskShelfRow[] dsrs = srow.GetDiskShelfRows();
            maxCabDisk = dsrs[0];
            foreach (FilerDataSet.DiskShelfRow checkDisk in srow.GetDiskShelfRows())
            {
                if (checkDisk.Cabinet >= maxCabDisk.Cabinet &&
                    (checkDisk.Cabinet > maxCabDisk.Cabinet | checkDisk.CabinetSlot > maxCabDisk.CabinetSlot))
                {
                    maxCabDisk = checkDisk;
                }
            }

            int RackUnitForController = SynergyDataManager.GetGaldaLorPlatform(srow.Model).RackUnits;

            int newCabinet = maxCabDisk.Cabinet;
            int newCabinetSlot = maxCabDisk.CabinetSlot + DBHelper.GetShelfRU(maxCabDisk.ShelfModel);

            // Controllers are imported at slot 18, so a shelf that would start there is moved past
            // the controller's rack units. For example, a last shelf at slot 14 that takes 4 units
            // gives slot 18, and a 3-unit controller then moves the new shelf to slot 21.
            if (newCabinet == 1 && newCabinetSlot == 18)
            {
                newCabinetSlot = newCabinetSlot + RackUnitForController;
            }
            else if (srow.Clustered && !DBHelper.isSingleEnclosure(srow.Model) && newCabinet == 2 && newCabinetSlot == 18)
            {
                newCabinetSlot = newCabinetSlot + RackUnitForController;
            }

            // A slot above 39 moves the shelf to slot 0 of the next cabinet.
            if (newCabinetSlot > 39)
            {
                newCabinet = newCabinet + 1;
                newCabinetSlot = 0;
            }

            diskShelfRow.Cabinet = (UInt16)newCabinet;
            diskShelfRow.CabinetSlot = (UInt16)newCabinetSlot;
        }

        /// <summary>
        /// Adds one Options row per key in the parsed dictionary, using the dictionary's value;
        /// existing options with the same name are not checked, so importing twice adds duplicate
        /// rows.
        /// </summary>
        private void SaveControllerOptions(int filerId, FilerDataSet filerDS, string commaDelimitedOptions)
        {
            SerializableDictionary dictOptions = new SerializableDictionary(commaDelimitedOptions);

            foreach (string strOptions in dictOptions.Keys)
            {
                FilerDataSet.OptionsRow OptionsRow = filerDS.Options.NewOptionsRow();
                OptionsRow.FilerID = filerId;
                OptionsRow.Name = strOptions;
                OptionsRow.Value = dictOptions[strOptions];
                filerDS.Options.AddOptionsRow(OptionsRow);
            }
        }

        /// <summary>
        /// Each port string may be "main|alternate". The primary's main port becomes stack input A
        /// and the partner's main port input B, while the primary's alternate becomes output B and
        /// the partner's alternate output A. For example, "0a|0b" on the primary gives InA 0a and
        /// OutB 0b. A port that replaces one already on the stack frees the old port first, and
        /// every port used is marked Used and accepted.
        /// </summary>
        private void MapStackWithPort(FilerDataSet.ShelfStackRow shelfStackRow, String primaryPort, String partnerPort, Int32 primaryFilerId, Int32 partnerFilerId, FilerDataSet filerDS)
        {
            string primaryAltPortName = string.Empty;
            string partnerAltPortName = string.Empty;

            string[] strings = new string[] { "|" };

            if (primaryPort.Contains("|"))
            {
                primaryAltPortName = primaryPort.Split(strings, StringSplitOptions.RemoveEmptyEntries)[1];
                primaryPort = primaryPort.Split(strings, StringSplitOptions.RemoveEmptyEntries)[0];
            }
            if (partnerPort.Contains("|"))
            {
                partnerAltPortName = partnerPort.Split(strings, StringSplitOptions.RemoveEmptyEntries)[1];
                partnerPort = partnerPort.Split(strings, StringSplitOptions.RemoveEmptyEntries)[0];
            }

            DBHelper dbHelper = new DBHelper(filerDS);
            
            shelfStackRow.BeginEdit();
            FilerDataSet.FilerPortRow[] pA = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("filerid = " + primaryFilerId + " And portname='" + primaryPort + "'");

            if (pA.Length > 0)
            {
                if (shelfStackRow.InAFilerPortID > -1)
                {
                    dbHelper.setFilerPortStatus(shelfStackRow.InAFilerPortID, false);
                }
                shelfStackRow.InAFilerID = primaryFilerId;
                shelfStackRow.InAFilerPortID = pA[0].PortID;
                pA[0].Used = true;
                pA[0].AcceptChanges();
            }

            // On a single-controller system the partner id is -1, so this lookup finds no port and
            // input B is left as it was.
            pA = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("filerid = " + partnerFilerId + " And portname='" + partnerPort + "'");
            if (pA.Length > 0)
            {
                if (shelfStackRow.InBFilerPortID > -1)
                {
                    dbHelper.setFilerPortStatus(shelfStackRow.InBFilerPortID, false);
                }
                shelfStackRow.InBFilerID = partnerFilerId;
                shelfStackRow.InBFilerPortID = pA[0].PortID;
                pA[0].Used = true;
                pA[0].AcceptChanges();
            }

            if (!string.IsNullOrEmpty(primaryAltPortName))
            {
                pA = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("filerid = " + primaryFilerId + " And portname='" + primaryAltPortName + "'");
                if (pA.Length > 0)
                {
                    if (shelfStackRow.OutBFilerPortID > -1)
                    {
                        dbHelper.setFilerPortStatus(shelfStackRow.OutBFilerPortID, false);
                    }
                    shelfStackRow.OutBFilerPortID = pA[0].PortID;
                    pA[0].Used = true;
                    pA[0].AcceptChanges();
                }
            }

            if (!string.IsNullOrEmpty(partnerAltPortName))
            {
                pA = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("filerid = " + partnerFilerId + " And portname='" + partnerAltPortName + "'");
                if (pA.Length > 0)
                {
                    if (shelfStackRow.OutAFilerPortID > -1)
                    {
                        dbHelper.setFilerPortStatus(shelfStackRow.OutAFilerPortID, false);
                    }
                    shelfStackRow.OutAFilerPortID = pA[0].PortID;
                    pA[0].Used = true;
                    pA[0].AcceptChanges();
                }
            }

            shelfStackRow.EndEdit();
            shelfStackRow.AcceptChanges();
        }

        /// <summary>
        /// Reads the port count from the card description text: "Dual Port" gives 2, "Quad Port" 4
        /// and "Single Port" 1, checked in that order. Any other text gives 0, and the card then
        /// gets no ports.
        /// </summary>
        public Int64 PortCount(string mytext)
        {
            if (mytext.Contains("Dual Port"))
            {
                return 2;
            }
            else if (mytext.Contains("Quad Port"))
            {
                return 4;
            }
            else if (mytext.Contains("Single Port"))
            {
                return 1;
            }
            return 0;
        }

        /// <summary>
        /// The order matters: "FCVI" also contains "FC", so it must be tested first for cluster
        /// cards to be told apart from Fibre Channel cards. Text matching none of the tests is an
        /// "other" card.
        /// </summary>
        public DBHelper.PCICardType CardType(string mytext)
        {
            if (mytext.Contains("FCVI"))
            {
                return DBHelper.PCICardType.ClusterCard;
            }
            else if (mytext.Contains("FC"))
            {
                return DBHelper.PCICardType.FibreChannelCard;
            }
            else if (mytext.Contains("Ethernet"))
            {
                return DBHelper.PCICardType.EthernetCard;
            }
            else if (mytext.Contains("SAS"))
            {
                return DBHelper.PCICardType.SASAdapterCard;
            }
            else
            {
                return DBHelper.PCICardType.OtherCard;
            }

        }

        /// <summary>
        /// Returns "Target" or "Initiator" when the description contains that word, checking
        /// "Target" first; otherwise it returns an empty string.
        /// </summary>
        public String GetPortMode(string mytext)
        {
            if (mytext.Contains("Target"))
            {
                return "Target";
            }
            else if (mytext.Contains("Initiator"))
            {
                return "Initiator";
            }
            return string.Empty;
        }

        /// <summary>
        /// Looks up the card's part number mask in the reference card table and returns without
        /// changes when there is no match or no card type. The description sets the card type and
        /// port count. The card row for the slot is added or updated, and each port gets a
        /// FilerPort row, plus a network interface for Ethernet cards.
        /// </summary>
        private void SetPCICardInfo(PortableModel.CardRow portableModelPCICardRow, FilerDataSet filerDs, FilerDataSet.FilerRow fdr)
        {
            FilerDataSet.PCICardsRow pciCardsRow = null;

            dynamic ethernetPorts = 0;
            dynamic fibreChannelPorts = 0;
            string descript = null;
            string portName = null;
            string pciPortType = null;
            string pciPortMode = null;

            int slot = 0;
            int fcPorts = 0;

            //Setting PCI Information
            GaldaLor.Synergy.Data.DM.SysConfigCardRow sysconfigcardrow = null;

            // The part number mask is placed inside single quotes in a Select filter, and the
            // query runs twice: once to test for a match and once to fetch the first row.
            if (LazyDataManagerLoader.DataManager.SysConfigCard.Select("PartNumberMask = '" + portableModelPCICardRow.PartNumberMask + "'").Length > 0)
            {
                sysconfigcardrow = (GaldaLor.Synergy.Data.DM.SysConfigCardRow)LazyDataManagerLoader.DataManager.SysConfigCard.Select("PartNumberMask = '" + portableModelPCICardRow.PartNumberMask + "'")[0];
            }
            else
            {
                return;
            }

            if (sysconfigcardrow != null)
            {
                if (!sysconfigcardrow.IsSDS_CardTypeNull())
                {
                    descript = sysconfigcardrow.SDS_CardType;
                    fcPorts = Convert.ToInt32(PortCount(descript));
                    portName = string.Empty;
                    slot = portableModelPCICardRow.Slot;

                    if (CardType(descript) == DBHelper.PCICardType.EthernetCard)
                    {
                        pciPortType = "Ethernet";
                        pciPortMode = string.Empty;
                        portName = "e";
                        ethernetPorts = fcPorts;
                        fibreChannelPorts = 0;
                    }
                    else if (CardType(descript) == DBHelper.PCICardType.FibreChannelCard)
                    {
                        pciPortType = "FC";
                        pciPortMode = GetPortMode(descript);
                        ethernetPorts = 0;
                        fibreChannelPorts = fcPorts;
                    }
                    else if (CardType(descript) == DBHelper.PCICardType.SASAdapterCard)
                    {
                        pciPortType = "SAS";
                        pciPortMode = string.Empty;
                        ethernetPorts = 0;
                        fibreChannelPorts = 0;
                    }
                    else
                    {
                        pciPortType = descript;
                        pciPortMode = string.Empty;
                        ethernetPorts = 0;
                        fibreChannelPorts = 0;
                    }

                    // A slot with no card on this controller gets a new card row; an occupied slot
                    // has its existing card row overwritten and accepted, so a later card in the
                    // same slot replaces an earlier one.
                    if (filerDs.PCICards.Select("FilerID = " + fdr.FilerID + " AND Slot = " + slot).Length == 0)
                    {
                        filerDs.PCICards.AddPCICardsRow(fdr, slot, string.Empty, descript, pciPortType, ethernetPorts, fibreChannelPorts);
                    }
                    else
                    {
                        pciCardsRow = (FilerDataSet.PCICardsRow)filerDs.PCICards.Select("FilerID = " + fdr.FilerID + " AND Slot = " + slot)[0];
                        pciCardsRow.CardType = pciPortType;
                        pciCardsRow.CardDescription = descript;
                        pciCardsRow.EthernetPorts = 0;
                        pciCardsRow.FibreChannelPorts = fcPorts;
                        pciCardsRow.AcceptChanges();
                    }

                    // Port names are the slot number plus a letter, with an "e" prefix for
                    // Ethernet cards; for example, a quad-port Ethernet card in slot 2 gives e2a
                    // to e2d, and a dual-port FC card in slot 1 gives 1a and 1b. A port that
                    // already exists with the same name and slot is updated in place.
                    for (int j = 1; j <= fcPorts; j++)
                    {
                        FilerDataSet.FilerPortRow pRow;
                        FilerDataSet.FilerPortRow[] pRowList;

                        FilerDataSet.NetworkInterfaceRow nPortRow;
                        FilerDataSet.NetworkInterfaceRow[] nPortRowList;

                        portName = (pciPortType == "Ethernet" ? "e" : string.Empty) + System.Convert.ToString(slot) + NumberTOPortLetter(j);

                        pRowList = (FilerDataSet.FilerPortRow[])filerDs.FilerPort.Select("FilerID = " + fdr.FilerID + " AND PortName = '" + portName + "' AND Slot = " + slot);
                        if (pRowList.Length == 0)
                        {
                            pRow = filerDs.FilerPort.NewFilerPortRow();
                        }
                        else
                        {
                            pRow = pRowList[0];
                            pRow.BeginEdit();
                        }

                        pRow.FilerID = fdr.FilerID;
                        pRow.PortName = portName;
                        pRow.PortType = pciPortType;
                        pRow.PortMode = pciPortMode;
                        pRow.Slot = (short)slot;

                        if (pRowList.Length == 0)
                        {
                            filerDs.FilerPort.AddFilerPortRow(pRow);
                        }
                        else
                        {
                            pRow.EndEdit();
                            pRow.AcceptChanges();
                        }

                        //Create the network interface for the ethernet port
                        if (pciPortType == "Ethernet")
                        {
                            nPortRowList = (FilerDataSet.NetworkInterfaceRow[])filerDs.NetworkInterface.Select("FilerID = " + fdr.FilerID + " AND Name = '" + portName + "'");
                            if (nPortRowList.Length == 0)
                            {
                                nPortRow = filerDs.NetworkInterface.NewNetworkInterfaceRow();
                            }
                            else
                            {
                                nPortRow = nPortRowList[0];
                                nPortRow.BeginEdit();
                            }
                            nPortRow.FilerID = fdr.FilerID;
                            nPortRow.Name = portName;
                            nPortRow.vifID = -1;
                            nPortRow.VLANTag = -1;
                            nPortRow.InterfaceType = 300;

                            DBHelper dbHelper = new DBHelper(filerDs);
                            nPortRow.IPSpaceID = dbHelper.GetDefaultIPSpaceID(fdr.FilerID);

                            if (nPortRowList.Length == 0)
                            {
                                filerDs.NetworkInterface.AddNetworkInterfaceRow(nPortRow);
                            }
                            else
                            {
                                nPortRow.EndEdit();
                                nPortRow.AcceptChanges();
                            }
                        }
                    }

                }
            }
        }

        /// <summary>
        /// Only the twelve license names listed are recognised, and a name counts only when its key
        /// is present with a non-null value; every other key in the string is ignored. The closing
        /// AcceptChanges commits every pending row in the License table, not just this controller's
        /// rows.
        /// </summary>
        private void SaveControllerLicenses(int filerID, FilerDataSet filerDS, string comma_Delimited_LicenseString)
        {
            CommaDelimitedDictionary dictLicenses = new CommaDelimitedDictionary(comma_Delimited_LicenseString);

            if (dictLicenses.ContainsKey("cifs"))
            {
                if (dictLicenses["cifs"] != null)
                {
                    AddLicenseRow(filerID, "cifs", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("nfs"))
            {
                if (dictLicenses["nfs"] != null)
                {
                    AddLicenseRow(filerID, "nfs", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("fcp"))
            {
                if (dictLicenses["fcp"] != null)
                {
                    AddLicenseRow(filerID, "fcp", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("iscsi"))
            {
                if (dictLicenses["iscsi"] != null)
                {
                    AddLicenseRow(filerID, "iscsi", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("snapmirror"))
            {
                if (dictLicenses["snapmirror"] != null)
                {
                    AddLicenseRow(filerID, "snapmirror", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("sv_ontap_pri"))
            {
                if (dictLicenses["sv_ontap_pri"] != null)
                {
                    AddLicenseRow(filerID, "sv_ontap_pri", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("sv_ontap_sec"))
            {
                if (dictLicenses["sv_ontap_sec"] != null)
                {
                    AddLicenseRow(filerID, "sv_ontap_sec", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("snaplock"))
            {
                if (dictLicenses["snaplock"] != null)
                {
                    AddLicenseRow(filerID, "snaplock", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("snaplock_enterprise"))
            {
                if (dictLicenses["snaplock_enterprise"] != null)
                {
                    AddLicenseRow(filerID, "snaplock_enterprise", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("snaprestore"))
            {
                if (dictLicenses["snaprestore"] != null)
                {
                    AddLicenseRow(filerID, "snaprestore", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("syncmirror_local"))
            {
                if (dictLicenses["syncmirror_local"] != null)
                {
                    AddLicenseRow(filerID, "syncmirror_local", filerDS);
                }
            }

            if (dictLicenses.ContainsKey("multistore"))
            {
                if (dictLicenses["multistore"] != null)
                {
                    AddLicenseRow(filerID, "multistore", filerDS);
                }
            }

            filerDS.License.AcceptChanges();

        }

        /// <summary>
        /// Adds a license row only when this controller has no row with that name yet, so repeating
        /// a license, or importing it again, never creates a duplicate.
        /// </summary>
        private void AddLicenseRow(long filerID, string licenseName, FilerDataSet filerDS)
        {
            FilerDataSet.LicenseRow licenseRow = null;
            FilerDataSet.LicenseRow[] licenseRowsArr = null;

            licenseRowsArr = (FilerDataSet.LicenseRow[])filerDS.License.Select("FilerID = " + filerID + " AND LicenseName='" + licenseName + "'");
            if (licenseRowsArr.Length == 0)
            {
                licenseRow = filerDS.License.NewLicenseRow();
                licenseRow.FilerID = (int)filerID;
                licenseRow.LicenseName = licenseName;
                filerDS.License.AddLicenseRow(licenseRow);
            }
        }
        #endregion
    }
}
