/*
 * Wraps one FilerDataSet, the in-memory design data, with lookups, display names, name and
 * rack-slot collision checks, capacity arithmetic, cloning, and mirror and DR setup. Most lookups
 * run a DataTable.Select filter or a typed Find-by-key, then return an ID, a row or a label; when
 * a match is missing or not unique they return -1, 0 or null, and many also show a MessageBox.
 * Editing helpers change rows in place, and many call AcceptChanges at once, which marks the rows
 * unchanged instead of leaving them pending. Sizes pass through ConvertSize and UnitConvert in
 * 1024 steps between KB, MB, GB and TB. Cloning works down the aggregate, flexvol, qtree and LUN
 * levels: it picks a free name, then copies the row with its parent keys overridden.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.SEA.Model;
using System.Text.RegularExpressions;
using System.Collections;
using System.Runtime.InteropServices;
using System.Reflection;
using System.Diagnostics;
using GaldaLor.Synergy.Data;
using System.Data.SqlClient;

namespace GaldaLor.Synergy.SEA.Model
{
    #region Enums
    /// <summary>
    /// Instance methods read and edit the single dataset given to the constructor. The static
    /// helpers need no instance: they take a dataset argument, use SynergyDataManager's catalog, or
    /// do pure arithmetic.
    /// </summary>
    public class DBHelper
    {
        #region Constants
        /// <summary>
        /// GetSnapDriveVersionByHost returns SNAPDRIVE_VERSION5 for a Windows host whose SnapDrive
        /// column is null.
        /// </summary>
        public const string SNAPDRIVE_VERSION5 = "SnapDrive for Windows 5";
        public const string SNAPDRIVE_VERSION6 = "SnapDrive for Windows 6";
        /// <summary>
        /// CreateVSM sets VolSpaceGuarantee_None on a destination volume when it has to enlarge it
        /// to match the mirror source.
        /// </summary>
        public const string VolSpaceGuarantee_Volume = "volume";
        public const string VolSpaceGuarantee_None = "none";
        /// <summary>
        /// LUN preset codes. Within this class only LUN_Preset_iGroup is compared, by
        /// CloneStorageContainer, to decide whether the LUN's MappedTo igroup must exist on the
        /// target controller.
        /// </summary>
        public const string LUN_Preset_SnapDriveWindows = "SDW";
        public const string LUN_Preset_SnapDriveWindowsClustered = "SDW_Cluster";
        public const string LUN_Preset_SnapDriveUnix = "SDU";
        public const string LUN_Preset_iGroup = "iGroup";
        public const string TabName_Controllers = "Controllers";
        public const string TabName_DiskShelves = "Disk Shelves";
        public const string TabName_Disk = "Disks";
        public const string TabName_Flexvol = "Flexvols";
        public const string TabName_Qtree = "Qtrees";
        public const string TabName_LUN = "LUNs";
        public const string TabName_SnapMirror = "SnapMirror";
        public const string TabName_iGroup = "iGroup";
        public const string TabName_Host = "Hosts";
        public const string TabName_CIFS = "CIFS";
        public const string TabName_NFS = "NFS";
        public const string TabName_Options = "Options";
        public const string TabName_Multistore = "Multistore";
        public const string TabName_Switches = "Switches";
        #endregion

        #region Public Enums
        /// <summary>
        /// These numeric codes are written into dataset columns such as ConnectedItemType,
        /// ZoneMember.MemberType and NetworkInterface.InterfaceType, with casts to short or int.
        /// Renumbering a member therefore changes how existing rows are read. GetZoneMemberName
        /// also matches the raw values 401, 203 and 205, and ClearFCSwitchPortConnection writes the
        /// raw value 999 (Other).
        /// </summary>
        public enum NodeType
        {
            Cluster = 1,
            Controller = 2,
            Aggregate = 3,
            FlexVolume = 4,
            Qtree = 5,
            LUN = 6,
            TradVolume = 7,

            vFiler = 50,

            Shelf = 201,
            DiskLoop = 200,

            FCPort_Initiator = 202,
            FCPort_Target = 203,
            FCLoop = 204,
            FCPort = 205,
            ShelfStack = 206,

            EthPort = 300,
            IPSpace = 301,
            VIF = 302,
            VLANTagged = 303,
            RLMPort = 304,
            VIF_Single = 351,
            VIF_Multi = 352,
            VIF_LACP = 353,
            FCVIPort = 361,

            Host = 400,
            HBA = 401,

            iGroup = 410,
            iGroupMember = 411,

            CIFSShare = 450,
            CIFSACL = 451,

            Switch = 500,
            SwitchPort = 501,
            SwitchModule = 502,
            Zone = 600,
            ZoneSet = 601,
            VSAN = 602,
            ZoneMember = 603,

            Application = 700,

            Customer = 101,
            Project = 102,
            Other = 999,
        }

        /// <summary>
        /// The values are powers of two, with Auto as 0. CreateSwitchPort stores the member name
        /// through ToString, not the number.
        /// </summary>
        public enum FCPortType
        {
            F_Port = 1,
            N_Port = 2,
            FL_Port = 4,
            NL_Port = 8,
            E_Port = 0x10,
            EX_Port = 0x20,
            TE_Port = 0x40,
            G_Port = 0x80,
            L_Port = 0x100,
            U_Port = 0x200,
            Auto = 0,
        }

        /// <summary>
        /// CreateSwitchPort stores the member name, such as "Speed_4Gb" or "Auto", in the port's
        /// Speed column.
        /// </summary>
        public enum FCPortSpeed
        {
            Speed_1Gb = 1,
            Speed_2Gb = 2,
            Speed_4Gb = 4,
            Speed_8Gb = 8,
            Speed_10Gb = 128,
            Auto = 1024,
        }

        public enum PCICardType
        {
            EthernetCard = 0,
            FibreChannelCard = 1,
            NVRAMCard = 2,
            OtherCard = 3,
            ClusterCard = 4,
            SASAdapterCard = 5,    
        }
        #endregion

        #region Variables
        /// <summary>
        /// Dataset set once by the constructor. Every non-static lookup and edit acts on it, and
        /// JoinTables adds and then removes a temporary relation on it.
        /// </summary>
        FilerDataSet filerDS;
        /// <summary>
        /// Column specs for JoinTables, each written as "table.column" or as a bare name. Fill it
        /// before calling JoinTables: BuildTempTable and GetTableColumns split each entry at its
        /// last dot, and the table part must equal a table name in filerDS exactly.
        /// </summary>
        public ArrayList ColumnList = new ArrayList();
        /// <summary>
        /// Chooses between the two cabinet-count rules in GetMaxCabinetCount_V2.
        /// </summary>
        public bool Feature_Advanced = false;
        public bool Feature_Lite = false;
        #endregion


        /// <summary>
        /// Only the reference is stored, so all later lookups and edits act on the caller's dataset
        /// instance.
        /// </summary>
        public DBHelper(FilerDataSet filerDS)
        {
            this.filerDS = filerDS;
        }

        private DataTable BuildTempTable()
        {
            // Builds one empty output column per ColumnList entry, in list order. A qualified
            // entry copies DataType and MaxLength from its source column and is named by
            // TabColName, so "Filer.Hostname" becomes "Filer_Hostname". A bare entry becomes an
            // Int32 column under its own name. If the table or column is not in filerDS, the
            // lookup returns null and the property access throws.
            DataTable tempTable = new DataTable();
            DataColumn dc = null;
            DataColumn srcCol = null;
            string tabcol = null;
            string tabname = null;
            string colname = null;

            foreach (string buf in ColumnList)
            {
                //Get column name
                tabcol = buf;
                //BEG Parse out table name
                tabname = ParseNextToLastDot(tabcol);
                colname = ParseLastDot(tabcol);
                //END Parse out table name

                //Create instance of column object ( so as not to have object reference error)
                if (String.IsNullOrEmpty(tabname))
                {
                    dc = new DataColumn(colname);
                    dc.DataType = typeof(System.Int32);
                }
                else
                {
                    //Get source column properites
                    srcCol = filerDS.Tables[tabname].Columns[colname];

                    //Column name is TABLE_NAME_COLUMNNAME
                    dc = new DataColumn(TabColName(tabname, colname));
                    dc.DataType = srcCol.DataType;
                    dc.MaxLength = srcCol.MaxLength;
                }

                //Add column to temp table
                tempTable.Columns.Add(dc);
            }
            return tempTable;
        }

        /// <summary>
        /// Joins two tables of filerDS in SQL style into a flat table shaped by ColumnList. For
        /// each left row it finds the right rows whose RightColumn equals its LeftColumn. It writes
        /// one output row per match, or a single row holding only left values when there is no
        /// match and the join is not INNER. Only the ColumnList columns of each table are copied,
        /// under TabColName names.
        /// </summary>
        public DataTable JoinTables(DataTable LeftTable, DataTable RightTable, string LeftColumn, string RightColumn, string JoinType)
        {
            DataRow dr = null;
            DataRow therow = null;
            DataRow newrow = null;
            DataRow newheaderrow = null;
            DataRow[] selrows = null;
            DataTable outputTable = null;
            DataTable LeftQueryTable = null;
            DataTable RightQueryTable = null;
            string colname = null;
            string LeftQueryColumn = null;
            string RightQueryColumn = null;
            ArrayList LeftTableColumns = null;
            ArrayList RightTableColumns = null;

            outputTable = BuildTempTable();

            LeftQueryTable = LeftTable;
            RightQueryTable = RightTable;
            LeftQueryColumn = LeftColumn;
            RightQueryColumn = RightColumn;

            // RIGHT becomes LEFT by swapping both tables and both columns. FULL runs two LEFT
            // joins in opposite directions, then appends the rows of the reverse join whose left
            // key column is null, which are the right rows with no left partner. Each recursive
            // call adds and removes its own relation, so the fixed relation name does not clash.
            switch (JoinType)
            {
                case "INNER":
                case "LEFT":
                    break;
                case "RIGHT":
                    LeftQueryTable = RightTable;
                    RightQueryTable = LeftTable;
                    LeftQueryColumn = RightColumn;
                    RightQueryColumn = LeftColumn;
                    JoinType = "LEFT";
                    break;
                case "FULL":
                    DataTable tTable = null;
                    tTable = JoinTables(RightTable, LeftTable, RightColumn, LeftColumn, "LEFT");
                    outputTable = JoinTables(LeftTable, RightTable, LeftColumn, RightColumn, "LEFT");
                    selrows = tTable.Select(TabColName(LeftTable.TableName, LeftColumn) + " is null");
                    foreach (DataRow dr2 in selrows)
                    {
                        therow = dr2;
                        outputTable.ImportRow(therow);
                    }
                    return outputTable;
                default:
                    // The match is case-sensitive, so "inner" or any other spelling throws here.
                    throw new ApplicationException("SQL syntax error: Unknown Join type '" + JoinType + "'");
            }

            //Make relation for filtering record on a left join.
            filerDS.Relations.Add(new DataRelation("__RELATIONSHIP__", RightQueryTable.Columns[RightQueryColumn], LeftQueryTable.Columns[LeftQueryColumn], false));

            //Create temp row once, so as to not allocate memory and create garbage collecting overhead.
            newrow = outputTable.NewRow();

            //Get column names for both tables
            LeftTableColumns = GetTableColumns(LeftQueryTable.TableName);
            RightTableColumns = GetTableColumns(RightQueryTable.TableName);

            foreach (DataRow buf in LeftQueryTable.Rows)
            {
                therow = buf;
                // Through the right-to-left relation, a left row's parent rows are exactly the
                // right rows whose key equals its LeftColumn value. Several can match.
                selrows = therow.GetParentRows("__RELATIONSHIP__");
                // INNER keeps only left rows that have at least one match. LEFT, including a RIGHT
                // join converted above, keeps every left row.
                if (selrows.Length > 0 || JoinType != "INNER")
                {
                    //for each left row, for each matching row(left-join) add row
                    newheaderrow = outputTable.NewRow();

                    foreach (string buf2 in LeftTableColumns)
                    {
                        colname = buf2;
                        newheaderrow[TabColName(LeftQueryTable.TableName, colname)] = therow[colname];
                    }

                    switch (selrows.Length)
                    {
                        case 0:     //No matching row, only included in a left join.
                            outputTable.Rows.Add(newheaderrow);
                            break;
                        case 1:     //Single matching row, added directly for performance.
                            dr = selrows[0];
                            foreach (string buf2 in RightTableColumns)
                            {
                                colname = buf2;
                                newheaderrow[TabColName(RightQueryTable.TableName, colname)] = dr[colname];
                            }
                            outputTable.Rows.Add(newheaderrow);
                            break;
                        default:    //for each matching row, append it to header row.
                            // The left values are parked in newrow and copied into a fresh row for
                            // each match. Every output row then has the same left part plus one
                            // right row; a left row with 3 matches yields 3 output rows.
                            newrow.ItemArray = newheaderrow.ItemArray;

                            foreach (DataRow buf2 in selrows)
                            {
                                dr = buf2;
                                newheaderrow = outputTable.NewRow();
                                newheaderrow.ItemArray = newrow.ItemArray;

                                foreach (string buf3 in RightTableColumns)
                                {
                                    colname = buf3;
                                    newheaderrow[TabColName(RightQueryTable.TableName, colname)] = dr[colname];
                                }
                                outputTable.Rows.Add(newheaderrow);
                            }
                            break;
                    }
                }
            }
            //Delete the relation used to create the join.
            filerDS.Relations.Remove("__RELATIONSHIP__");

            return outputTable;
        }

        private string MakeColumnName(string TableName, string ColumnName)
        {
            return TableName.Replace(" ", "_").Trim("[]".ToCharArray()) + "_" + ColumnName.Replace(" ", "_").Trim("[]".ToCharArray());
        }

        //Useful for trimming out table names from SQL name, when you want to prepend table name with data_row["tabtype.colname"].
        private string ParseNextToLastDot(string buf)
        {
            string[] splitbuf = null;
            string[] dots = { "." };
            string tabname = null;

            // IndexOf greater than 0 means a leading dot does not count, so ".col" has no table
            // part. "db.Filer.Hostname" returns "Filer". "Filer." splits into a single piece and
            // returns null.
            if (buf.IndexOf(".") > 0)
            {
                splitbuf = buf.Split(dots, StringSplitOptions.RemoveEmptyEntries);
                tabname = splitbuf.Length > 1 ? splitbuf[splitbuf.Length - 2] : null;
            }
            else
            {
                tabname = null;
            }
            return tabname;
        }

        //Useful for trimming out table names from SQL name, when you want to prepend table name with data_row[colname].
        private string ParseLastDot(string buf)
        {
            string[] splitbuf = null;
            string colname = null;
            string[] dots = { "." };

            // "Filer.Hostname" gives "Hostname". A name with no inner dot is returned whole.
            // "Filer." gives "Filer" because empty pieces are dropped by the split.
            if (buf.IndexOf(".") > 0)
            {
                splitbuf = buf.Split(dots, StringSplitOptions.RemoveEmptyEntries);
                colname = splitbuf[splitbuf.Length - 1];
            }
            else
            {
                colname = buf;
            }
            return colname;
        }

        //Returns all the columns for a given table name with field names not prepended.
        private ArrayList GetTableColumns(string Table)
        {
            ArrayList TableColumns = new ArrayList();
            string buf = null;
            string colname = null;
            string tabname = null;


            // Keeps ColumnList order and compares table names exactly and case-sensitively, so
            // JoinTables copies a table's columns in the order they were listed.
            foreach (string buf3 in ColumnList)
            {
                buf = buf3;

                //BEG Parse out table name
                tabname = ParseNextToLastDot(buf);
                colname = ParseLastDot(buf);
                //END Parse out table name

                //If the column belongs to the given table, add it
                if (tabname == Table)
                {
                    TableColumns.Add(colname);
                }
            }
            return TableColumns;
        }

        //Helper method to create column names that don;t interfere with dataset sql outputs.
        private string TabColName(string TableName, string ColumnName)
        {
            // Spaces become underscores and brackets are trimmed from both ends of each part.
            // "[Disk Shelf]" and "Slot" give "Disk_Shelf_Slot". BuildTempTable and JoinTables both
            // use this, so their column names match.
            return TableName.Replace(" ", "_").Trim("[]".ToCharArray()) + "_" + ColumnName.Replace(" ", "_").Trim("[]".ToCharArray());
        }

        public bool IsCiscoSwitch(long SwitchID)
        {
            // The Manufacturer compare is exact and case-sensitive. An unknown SwitchID makes the
            // Find return null, and reading Manufacturer then throws. The long ID is narrowed to
            // int.
            if (filerDS.FCSwitch.FindBySwitchID((int)SwitchID).Manufacturer == "Cisco")
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Same lookup as IsCiscoSwitch with "Brocade". A switch whose Manufacturer is neither
        /// value is false for both.
        /// </summary>
        public bool IsBrocadeSwitch(long SwitchID)
        {
            if (filerDS.FCSwitch.FindBySwitchID((int)SwitchID).Manufacturer == "Brocade")
            {
                return true;
            }
            return false;
        }

        public string MakeSwitchLabel(FilerDataSet.FCSwitchRow SwitchRow)
        {
            // Produces "Name (Manufacturer Model)" from the switch row's three columns.
            return SwitchRow.Name + " (" + SwitchRow.Manufacturer + " " + SwitchRow.Model + ")";
        }

        public string MakeModuleLabel(FilerDataSet.FCSwitchModuleRow ModuleRow)
        {
            return "Module Slot " + ModuleRow.Slot + " (" + ModuleRow.Name + ")";
        }

        /// <summary>
        /// Connects switch port PortID to an item. It first frees any other switch port already
        /// linked to the same item, so the item ends up recorded on one port. For ShelfStack items
        /// the search is limited to PortID's switch. For FCVIPort items nothing is freed, so the
        /// item can stay linked on several ports. Both the freed port and the target port have
        /// their changes accepted at once.
        /// </summary>
        public void MakeSwitchPortConnection(long PortID, NodeType ConnectionType, long ConnectionID)
        {
            FilerDataSet.FCSwitchPortRow lastswitchportRow = null;
            FilerDataSet.FCSwitchPortRow[] tp = null;

            lastswitchportRow = filerDS.FCSwitchPort.FindByPortID((int)PortID);
            if (ConnectionType != NodeType.FCVIPort)
            {
                //If connection type is backtogether(fabric cluster) 
                // we need to find and replace those
                // one from the same switch
                // since switch ports connect to more than one filerport in such
                // case, filtering by any other property (say only switchport 
                // and filerpot ids is not doing it exactly). Hence this 
                // underlined filter 2 lines below.

                string filter = null;

                if (ConnectionType == NodeType.ShelfStack)
                {
                    filter = "switchid= " + lastswitchportRow.SwitchID +
                        " And ConnectedItemType = " + (int)ConnectionType +
                        " AND ConnectedItemID = " + ConnectionID;
                }
                else
                {
                    filter = "ConnectedItemType = " + (int)ConnectionType +
                        " AND ConnectedItemID = " + ConnectionID;
                }
                // Only the first matching row is reset. If PortID itself already holds this item,
                // it is reset here and then set again below.
                tp = (FilerDataSet.FCSwitchPortRow[])filerDS.FCSwitchPort.Select(filter);
                if (tp.Length > 0)
                {
                    tp[0].BeginEdit();
                    //New connection at DB is completed only after
                    // we've also reset the old port that was connected
                    tp[0].ConnectedItemID = -1;
                    tp[0].ConnectedItemType = -1;
                    tp[0].EndEdit();
                    tp[0].AcceptChanges();
                }
            }

            lastswitchportRow.BeginEdit();
            // ID and type are stored as short. In the default unchecked context, an ID above 32767
            // wraps when cast.
            lastswitchportRow.ConnectedItemID = (short)ConnectionID;
            lastswitchportRow.ConnectedItemType = (short)ConnectionType;
            lastswitchportRow.EndEdit();
            lastswitchportRow.AcceptChanges();
        }

        public string MakeConnectedItemName(FilerDataSet.FCSwitchPortRow PortRow)
        {
            string connName = "";
            // Returns an empty string when the ID or type is null, when the ID is negative (the -1
            // written when a port is freed), or when the type has no case below. Otherwise it
            // returns the label from the matching Make*FullName helper.
            if(PortRow.IsConnectedItemIDNull() == false) 
            {
                if(PortRow.IsConnectedItemTypeNull() == false)
                {
                    NodeType nodetype = (NodeType)PortRow.ConnectedItemType;
                    if (PortRow.ConnectedItemID < 0)
                        return "";

                    switch (nodetype)
                    {
                        case NodeType.HBA:
                            connName += MakeHBAFullName(PortRow.ConnectedItemID);
                            break;
                        case NodeType.SwitchPort:
                            connName += MakeSwitchPortFullName(PortRow.ConnectedItemID);
                            break;
                        case NodeType.FCPort_Initiator:
                        case NodeType.FCPort_Target:
                        case NodeType.FCPort:
                            connName += MakeFCPortFullName(PortRow.ConnectedItemID);
                            break;
                        case NodeType.FCVIPort:
                            connName += MakeFCVIPortFullName(PortRow.ConnectedItemID);
                            break;
                        case NodeType.ShelfStack:
                            connName += MakeShelfPortFullName(PortRow.ConnectedItemID);
                            break;
                    }
                }
            }

            return connName;
        }

        public void MakeZoneMember(int ZoneID, int MemberID, NodeType MemberType)
        {
            FilerDataSet.ZoneMemberRow newmember = null;
            // The new member is marked Existing = false. Any exception from AddZoneMemberRow is
            // swallowed, so the caller cannot tell whether the row was added.
            newmember = filerDS.ZoneMember.NewZoneMemberRow();

            newmember.MemberID = MemberID;
            newmember.MemberType = (short)MemberType;
            newmember.ZoneID = ZoneID;
            newmember.Existing = false;

            try
            {
                filerDS.ZoneMember.AddZoneMemberRow(newmember);
            }
            catch (Exception) { }
        }

        public string GetZoneMemberName(FilerDataSet.ZoneMemberRow zmrow)
        {
            FilerDataSet.HBARow hba;
            FilerDataSet.FilerPortRow fc;
            // The case labels are NodeType codes: 401 is HBA, 203 is FCPort_Target and 205 is
            // FCPort. The result is "host:HBA" or "controller:port". Other types, or a member row
            // that no longer exists, give null.
            switch (zmrow.MemberType)
            {
                case 401:
                    hba = null;
                    hba = filerDS.HBA.FindByHBA_ID(zmrow.MemberID);
                    if (hba != null)
                    {
                        return hba.Hostname + ":" + hba.HBADescription;
                    }
                    break;
                case 203:
                case 205:
                    fc = null;
                    fc = filerDS.FilerPort.FindByPortID(zmrow.MemberID);
                    if (fc != null)
                    {
                        return fc.expController + ":" + fc.PortName;
                    }
                    break;
            }
            return null;
        }

        public void AddZoneToZoneSet(int ZoneID, int ZoneSetID)
        {
            FilerDataSet.ZoneRow zoneRow = null;
            // Moves the zone to another zone set by overwriting ZoneSetID. An unknown ZoneID
            // leaves zoneRow null, and BeginEdit throws. AcceptChanges then marks the zone
            // unchanged.
            zoneRow = filerDS.Zone.FindByZoneID(ZoneID);

            zoneRow.BeginEdit();
            zoneRow.ZoneSetID = ZoneSetID;
            zoneRow.EndEdit();
            zoneRow.AcceptChanges();
        }

        public string MakeHBAFullName(int HBA_ID)
        {
            // Gives "host - HBA description", or an empty string when the HBA ID is unknown.
            FilerDataSet.HBARow hbaRow = filerDS.HBA.FindByHBA_ID(HBA_ID);
            if (hbaRow == null)
            {
                return "";
            }
            string name = hbaRow.Hostname;
            return name + " - " + hbaRow.HBADescription;
        }

        public string MakeSwitchPortFullName(int PortID)
        {
            FilerDataSet.FCSwitchPortRow swPortRow = filerDS.FCSwitchPort.FindByPortID(PortID);
            if (swPortRow == null)
            {
                return "";
            }
            // The port's switch must exist; a port whose SwitchID has no FCSwitch row throws here.
            string name = filerDS.FCSwitch.FindBySwitchID(swPortRow.SwitchID).Name;
            return name + " - Port " + swPortRow.Name;
        }

        public string MakeFCPortFullName(int PortID)
        {
            FilerDataSet.FilerPortRow fcPortRow = filerDS.FilerPort.FindByPortID(PortID);
            if (fcPortRow == null)
            {
                return "";
            }
            string name = filerDS.Filer.FindByFilerID(fcPortRow.FilerID).Hostname;
            return name + " - " + fcPortRow.PortName;
        }

        public string MakeFCVIPortFullName(int cardID)
        {
            // The argument is a PCI card ID, not a port ID. The hostname comes from the card's
            // parent controller through the FilerRow relation.
            FilerDataSet.PCICardsRow cardRow = filerDS.PCICards.FindByCardID(cardID);
            if (cardRow == null)
            {
                return "";
            }
            string name = cardRow.FilerRow.Hostname;
            return name + " - FCVI";
        }

        public string MakeShelfPortFullName(int stackID)
        {
            FilerDataSet.ShelfStackRow stackRow = filerDS.ShelfStack.FindByStackID(stackID);
            if (stackRow == null)
            {
                return "";
            }
            // The label uses the stack number, not the stack ID: StackNumber 2 gives "Stack 2".
            string name = stackRow.StackNumber.ToString();
            return "Stack " + name;
        }

        public string GetDiskVisioString(string DiskModel)
        {
            string strDiskString = null;
            GaldaLor.Synergy.Data.DM.DriveRow drdsNADrives = null;

            // The model is looked up in SynergyDataManager's drive catalog, not in filerDS. The
            // result is SDS_VisioString when set, otherwise SDS_DriveName, and null for a model
            // the catalog does not know.
            drdsNADrives = SynergyDataManager.GetDiskDrive(DiskModel);      //gets the info related to the disk.
            if (drdsNADrives != null)
            {
                if (drdsNADrives.IsSDS_VisioStringNull())
                {
                    strDiskString = drdsNADrives.SDS_DriveName;
                }
                else
                {
                    strDiskString = drdsNADrives.SDS_VisioString;   //gts the disk string.

                }
            }
            else
            {
                //Disk not found. Return null
                return null;
            }
            return strDiskString;
        }

        //Get Qtree name associated with given Qtree ID
        public string GetQtreeByQtreeID(string ID)
        {
            FilerDataSet.QtreeRow[] qtreeRow = null;
            // ID is pasted into the filter as text, so it must be a numeric string. Any count
            // other than one shows a message and returns null.
            qtreeRow = (FilerDataSet.QtreeRow[])filerDS.Qtree.Select("QtreeID = " + ID);
            if (qtreeRow.Length == 1)
            {
                return qtreeRow[0].Name;
            }
            else
            {
                MessageBox.Show("Can't find QtreeID: " + ID + " in Qtree DataTable.");
            }
            return null;
        }

        public string GetVolumeNamebyID(long VolumeID)
        {
            FilerDataSet.FlexVolRow flexvol = null;
            // An unknown VolumeID leaves flexvol null, and reading Name throws.
            flexvol = filerDS.FlexVol.FindByFlexVolID((int)VolumeID);
            return flexvol.Name;
        }

        /// <summary>
        /// Totals, in MB, the qtree quotas plus the effective size of each LUN in the volume.
        /// Snapshot space for a LUN is ChangeRatePerBackup × BackupsToRetain when both are set and
        /// non-negative, otherwise SnapForChanges. That value is divided by 100 and passed, with
        /// the LUN's AllocatedPct (100 when null), to CalculateLUNEffectiveSize. With reservedOnly,
        /// LUNs whose Reserved is false are skipped; qtrees are always counted.
        /// </summary>
        public double GetVolumeSubContainerSize_MB(long VolumeID, double FractionalReserve = 1, bool reservedOnly = false)
        {
            double LUNSize = 0;
            double VolumeSubContainerSize = 0;
            VolumeSubContainerSize = 0;

            //Loop through qtrees, adding their size
            FilerDataSet.QtreeRow[] qtrees = null;
            qtrees = (FilerDataSet.QtreeRow[])filerDS.Qtree.Select("VolumeID = " + VolumeID);
            if (qtrees.Length > 0)
            {
                for (long i = 0; i <= qtrees.Length - 1; i++)
                {
                    //Add the size
                    VolumeSubContainerSize += ConvertSize(qtrees[i].Quota, qtrees[i].QuotaUnit, "MB");
                }
            }

            //Loop through LUNs
            FilerDataSet.LUNRow[] luns = null;
            luns = (FilerDataSet.LUNRow[])filerDS.LUN.Select("VolumeID = " + VolumeID);
            int allocatedPct = 0;
            if (luns.Length > 0)
            {
                int snapdb = 0;
                for (long i = 0; i <= luns.Length - 1; i++)
                {
                    if (!luns[i].IsAllocatedPctNull())
                        allocatedPct = Convert.ToInt16(luns[i].AllocatedPct);
                    else
                        allocatedPct = 100;

                    if (!reservedOnly || (reservedOnly && luns[i].Reserved))
                    {
                        if (luns[i].IsChangeRatePerBackupNull() == false && luns[i].IsBackupsToRetainNull() == false
                            && luns[i].ChangeRatePerBackup >= 0 && luns[i].BackupsToRetain >= 0)
                        {
                            // A rate of 5 with 4 backups kept gives 20, passed on as 0.2, which
                            // adds 20% of the LUN size as snapshot space.
                            snapdb = luns[i].ChangeRatePerBackup * luns[i].BackupsToRetain;
                        }
                        else
                        {
                            snapdb = (int)luns[i].SnapForChanges;
                        }
                        LUNSize = CalculateLUNEffectiveSize(luns[i].Size, luns[i].Unit, luns[i].Reserved,
                            FractionalReserve, snapdb / 100.0, "MB", allocatedPct);
                        VolumeSubContainerSize += LUNSize;
                    }
                }

            }

            return VolumeSubContainerSize;
        }

        public void RecalcVolumeSizes(long volid)
        {
            FilerDataSet.FlexVolRow currentVol;

            // An unknown volid passes null to the row overload, which throws on its first property
            // read.
            currentVol = filerDS.FlexVol.FindByFlexVolID((int)volid);
            RecalcVolumeSizes(currentVol);
        }

        public double CalculateLUNEffectiveSize(double Size, string Unit, bool Reserved,
            double FractionalReserve, double SpaceForSnapShots, string OutputUnit = "MB",
            int AllocatedPct = 100)
        {
            // The effective size is the allocated part plus fractional-reserve space plus snapshot
            // space, all in Unit. It is then converted to OutputUnit and rounded to two decimals.
            // Fractional reserve counts only for reserved LUNs that have snapshot space. A
            // reserved LUN with no snapshot space instead gets a fixed allowance in MB, chosen by
            // its size in GB.
            double frctlrsrv = 0;
            double snap_res = 0;
            double frctlrSpcForSnp = 0;
            double LUNeffec = 0;
            double defaultsize = 0;
            double currentAllocatedPct = 0;

            currentAllocatedPct = Size * (AllocatedPct / 100.0);
            // FractionalReserve above 1 is read as a percent: 50 becomes 0.5, 0.5 stays 0.5, and
            // exactly 1 stays 1, meaning the whole LUN size.
            if (FractionalReserve > 1)
                frctlrsrv = FractionalReserve / 100;
            else
                frctlrsrv = FractionalReserve;

            if (SpaceForSnapShots > 0 && Reserved == true)
                frctlrSpcForSnp = Size * frctlrsrv;
            else
                frctlrSpcForSnp = 0;

            // Worked example: Size 100 GB, AllocatedPct 100, Reserved, FractionalReserve 1,
            // SpaceForSnapShots 0.2. That gives 100 + 100 + 20 = 220 GB, or 225280 MB when
            // OutputUnit is MB.
            snap_res = Size * SpaceForSnapShots;

            LUNeffec = currentAllocatedPct + frctlrSpcForSnp + snap_res;

            // Size is converted to GB only for the threshold test below. LUNeffec was already
            // computed in the original unit, so it is not affected.
            if (Unit != "GB")
                Size = UnitConvert(Unit, "GB") * Size;

            // frctlrSpcForSnp is always 0 when SpaceForSnapShots is 0, so this holds for every
            // reserved LUN without snapshot space. The allowance is 20 MB under 2 GB, 100 MB under
            // 10 GB, and 1024 MB otherwise. A reserved 5 GB LUN with nothing else ends at 5120 +
            // 100 = 5220 MB.
            if (Reserved == true && SpaceForSnapShots == 0 && frctlrSpcForSnp == 0)   // and no snapshot reserve
            {
                if (Size < 2)
                    defaultsize = 20;
                else if (Size < 10)
                    defaultsize = 100;
                else
                    defaultsize = 1024;
            }

            // An unknown Unit or OutputUnit makes UnitConvert return 0, so the size part becomes 0
            // and only the allowance, if any, remains.
            LUNeffec = UnitConvert(Unit, OutputUnit) * LUNeffec;

            if (defaultsize > 0)
            {
                defaultsize = UnitConvert("MB", OutputUnit) * defaultsize;
                LUNeffec += defaultsize;
            }
            // Rounds to two decimals through a formatted string. Format and parse both use the
            // current culture, so the round trip stays consistent.
            LUNeffec = Convert.ToDouble(string.Format("{0:F}", LUNeffec));
            return LUNeffec;
        }

        public void RecalcVolumeSizes(FilerDataSet.FlexVolRow fdr)
        {
            // Only volumes with AutoSize set are changed. UsableSpace becomes the contents total
            // from GetVolumeSubContainerSize_MB, counting every LUN whether reserved or not,
            // converted to the volume's unit. Size is then grown for the snapshot reserve and,
            // when a reserve exists, by extra whole GB. The row goes through BeginEdit/EndEdit but
            // is not accepted.
            if (fdr.AutoSize == true)
            {
                fdr.BeginEdit();

                //Get "Usable" Space
                double _voltotal = GetVolumeSubContainerSize_MB(fdr.FlexVolID, fdr.FractionalReserve / 100, false);
                // Convert.ToUInt64 rounds to the nearest whole number, and a negative total would
                // throw.
                fdr.UsableSpace = Convert.ToUInt64(ConvertSize(_voltotal, "MB", fdr.Unit));

                if (fdr.UsableSpace == 0)
                {
                    fdr.Size = 0;
                }
                else
                {
                    //Set raw space = to "usable" space / (100% - snap reserve size)
                    fdr.Size = (long)Math.Ceiling(((double)fdr.UsableSpace) / (1.0 - fdr.SnapReserve));

                    int SpaceForRG = 0;
                    //Check to see if there is room for raid group space at the snapshot/percent level.
                    if (fdr.Size > 0 && fdr.SnapReserve > 0)
                    {
                        // SpaceForRG counts whole 500 GB steps of the size, worked out per unit; a
                        // unit not listed leaves 0. One more GB is then added. A 100 GB volume
                        // gets 0 + 1 = 1 GB and ends at 101 GB; a 1200 GB volume gets 2 + 1 = 3
                        // GB.
                        switch (fdr.Unit)
                        {
                            case "GB":
                                SpaceForRG = (int)fdr.Size / 500;
                                break;
                            case "MB":
                                SpaceForRG = (int)(fdr.Size / 1024) / 500;
                                break;
                            case "TB":
                                SpaceForRG = (int)(fdr.Size * 1024) / 500;
                                break;
                        }

                        //add the space for the raid group, and convert back to the original unit.
                        fdr.Size = Convert.ToInt64(fdr.Size +
                            ConvertSize((SpaceForRG + 1), "GB", fdr.Unit));

                    }

                }

                fdr.EndEdit();
            }

        }

        public void UpdateVIFidOnDelete(long DeletedVIFID)
        {
            FilerDataSet.VIFRow[] vif = null;
            FilerDataSet.NetworkInterfaceRow[] ni = null;
            // Detaches the children of a deleted VIF. Child VIFs get ParentVIFID -1, VLAN-tagged
            // interfaces on it are deleted, and other interfaces get vifID -1. Deleted rows stay
            // in the table as Deleted because nothing here calls AcceptChanges.
            vif = (FilerDataSet.VIFRow[])filerDS.VIF.Select("ParentVIFID = " + DeletedVIFID);
            ni = (FilerDataSet.NetworkInterfaceRow[])filerDS.NetworkInterface.Select("vifID = " + DeletedVIFID);
            foreach (FilerDataSet.VIFRow buf in vif)
            {
                buf.ParentVIFID = -1;
            }
            foreach (FilerDataSet.NetworkInterfaceRow buf in ni)
            {
                if (buf.InterfaceType == Convert.ToInt32(NodeType.VLANTagged))
                { 
                    buf.Delete(); 
                }
                else 
                { 
                    buf.vifID = -1; 
                }
            }
        }

        //Get FilerID associated with given Hostname
        public int GetFilerIDbyHostname(string Hostname)
        {
            // Null or empty returns -1 without querying. Exactly one row must match, so duplicate
            // hostnames also give -1.
            if (Hostname == null | string.IsNullOrEmpty(Hostname))
            {
                return -1;
            }
            FilerDataSet.FilerRow[] filerRow = null;
            filerRow = (FilerDataSet.FilerRow[])filerDS.Filer.Select("Hostname = '" + Hostname + "'");
            if (filerRow.Length == 1)
            {
                return filerRow[0].FilerID;
            }
            return -1;
        }

        //Get the Filer record associated with a given Hostname
        public FilerDataSet.FilerRow GetFilerRowbyHostname(string Hostname)
        {
            FilerDataSet.FilerRow[] filerRow = null;
            // A null hostname concatenates as an empty string, so the filter then looks for rows
            // with an empty Hostname. Null unless exactly one row matches.
            filerRow = (FilerDataSet.FilerRow[])filerDS.Filer.Select("Hostname = '" + Hostname + "'");
            if (filerRow.Length == 1)
            {
                return filerRow[0];
            }
            return null;
        }

        //Get Hostname associated with given FilerID
        public string GetHostnamebyFilerID(string ID)
        {
            FilerDataSet.FilerRow[] filerRow = null;
            filerRow = (FilerDataSet.FilerRow[])filerDS.Filer.Select("FilerID = " + ID);
            if (filerRow.Length == 1)
            {
                return filerRow[0].Hostname;
            }
            else
            {
                MessageBox.Show("Can't find QtreeID: " + ID + " in Qtree DataTable.");
            }
            // On a miss this returns the string "-1", not null, after the message.
            // CreateClusterNamefromClusterID can therefore build names containing "-1".
            return "-1";
        }

        //Get Hostname associated with given HostID
        public string GetHostnamebyHostID(string ID)
        {
            FilerDataSet.HostRow hostRow = null;
            // Convert.ToInt32 throws for non-numeric text and returns 0 for a null string.
            hostRow = filerDS.Host.FindByHostID(Convert.ToInt32(ID));
            if (hostRow != null)
            {
                return hostRow.Hostname;
            }
            else
            {
                MessageBox.Show("Can't find HostID: " + ID + " in Host DataTable.");
            }
            return null;
        }

        //Get Host record from given Hostname
        public FilerDataSet.HostRow GetHostRowByHostname(string hostname)
        {
            FilerDataSet.HostRow[] hostRows = null;
            hostRows = (FilerDataSet.HostRow[])filerDS.Host.Select("Hostname = '" + hostname + "'");
            if (hostRows.Length == 1)
            {
                return hostRows[0];
            }
            else
            {
                // The message tells "no match" apart from "duplicates". Callers such as
                // GetSnapDriveServiceAccountByHost and GetSnapDriveVersionByHost show these
                // messages too.
                if (hostRows.Length == 0)
                    MessageBox.Show("GetHostRowByHostname(" + hostname + "): No hostname by that name");
                else if (hostRows.Length > 1)
                    MessageBox.Show("GetHostRowByHostname(" + hostname + "): Too many hosts with that name");
            }
            return null;
        }

        public string GetSnapDriveServiceAccountByHost(string hostname)
        {
            FilerDataSet.HostRow hostRow = null;
            string returnValue = null;
            hostRow = GetHostRowByHostname(hostname);
            // Null when the host is not found or its account is null. An empty account string is
            // returned as is.
            if (hostRow != null && !hostRow.IsSnapDriveSvcAccountNull())
            {
                returnValue = hostRow.SnapDriveSvcAccount;
            }
            return returnValue;
        }

        public string GetSnapDriveServiceAccountByClusterGroup(string ClusterGroup)
        {
            FilerDataSet.HostRow[] hostRows = null;
            // Returns the first non-empty SnapDrive account among the hosts of the cluster group,
            // in table order, or null when none has one.
            hostRows = (FilerDataSet.HostRow[])filerDS.Host.Select("ClusterGroup = '" + ClusterGroup + "'");
            if (hostRows.Length > 0)
            {
                for (long i = 0; i <= hostRows.Length - 1; i++)
                {
                    if (!hostRows[i].IsSnapDriveSvcAccountNull() && !string.IsNullOrEmpty(hostRows[i].SnapDriveSvcAccount))
                    {
                        return hostRows[i].SnapDriveSvcAccount;
                    }
                }
            }
            return null;
        }

        public long GetVSAN(long ID, NodeType myType)
        {
            /* Return Cisco VSAN or Brocade Fabric ID */

            long returnValue = 1;
            FilerDataSet.FCSwitchPortRow[] FCSwitchPortRows = null;

            // Finds the switch port that this item is plugged into and returns that port's VSAN.
            // The default 1 is kept when there is not exactly one such port or its VSAN is null.
            FCSwitchPortRows = (FilerDataSet.FCSwitchPortRow[])filerDS.FCSwitchPort.Select("ConnectedItemType = " +
                (int)myType + " AND ConnectedItemID = " + ID);

            if (FCSwitchPortRows.Length == 1)
            {
                if (!FCSwitchPortRows[0].IsVSANNull()) returnValue = FCSwitchPortRows[0].VSAN;
            }
            return returnValue;
        }

        public string CreateSANAlias(long ID, NodeType Type)
        {
            FilerDataSet.FilerRow controllerrow;
            FilerDataSet.FilerPortRow fPortRow;
            FilerDataSet.HostRow hostrow;
            FilerDataSet.HBARow hbarow;

            // Builds zoning aliases: "STO_host_port" for controller FC ports and "SRV_host_hba"
            // for HBAs. The port branch returns null when the port or its controller is missing.
            // The HBA branch dereferences both rows without a check. Other types return a text
            // naming the type, not null.
            switch (Type)
            {
                case NodeType.FCPort_Target:
                case NodeType.FCPort:
                    controllerrow = null;
                    fPortRow = null;

                    fPortRow = filerDS.FilerPort.FindByPortID((int)ID);
                    if (fPortRow != null)
                        controllerrow = filerDS.Filer.FindByFilerID(fPortRow.FilerID);
                    else
                        return null;

                    if (controllerrow != null)
                        return "STO_" + controllerrow.Hostname + "_" + fPortRow.PortName;
                    else
                        return null;
                case NodeType.HBA:
                    hostrow = null;
                    hbarow = null;

                    hbarow = filerDS.HBA.FindByHBA_ID((int)ID);
                    hostrow = filerDS.Host.FindByHostID(hbarow.HostID);

                    return "SRV_" + hostrow.Hostname + "_" + hbarow.HBADescription;
                default:
                    return "Unknown NodeType (" + Type + ")";
            }
        }

        public string GetSANAddress(long ID, NodeType Type)
        {
            FilerDataSet.FilerPortRow fPortRow;
            FilerDataSet.HBARow hbarow;

            // Controller ports return their WWPN, or null when the port is missing or its WWPN is
            // unset. HBAs return Address. Other types return the same "Unknown NodeType" text as
            // CreateSANAlias, so a null check alone does not catch every miss.
            switch (Type)
            {
                case NodeType.FCPort_Target:
                case NodeType.FCPort:
                    fPortRow = null;
                    fPortRow = filerDS.FilerPort.FindByPortID((int)ID);
                    if (fPortRow != null && !fPortRow.IsWWPNNull())
                        return fPortRow.WWPN;
                    else
                        return null;
                case NodeType.HBA:
                    hbarow = null;
                    hbarow = filerDS.HBA.FindByHBA_ID((int)ID);
                    filerDS.Host.FindByHostID(hbarow.HostID);

                    return hbarow.Address;
                default:
                    return "Unknown NodeType (" + Type + ")";
            }
        }

        public long GetAggregateIDByName(string Controller, string AggrName)
        {
            long FilerID = 0;
            // The controller hostname is resolved first; an unknown hostname gives FilerID -1. Any
            // count other than one shows a message and returns 0, not -1.
            FilerID = GetFilerIDbyHostname(Controller);

            FilerDataSet.AggregateRow[] aggrRows = null;
            aggrRows = (FilerDataSet.AggregateRow[])filerDS.Aggregate.Select("Name = '" + AggrName + "' AND FilerID = " + FilerID);
            if (aggrRows.Length == 1)
            {
                return aggrRows[0].AggregateID;
            }
            else
            {
                MessageBox.Show("Can't find AggregateName: " + AggrName + " in Aggregate table.");
            }
            return 0;
        }

        public string GetQtreeNameByID(long QtreeID)
        {
            FilerDataSet.QtreeRow qtreeRow = null;
            // Null, after a message, when the qtree ID is unknown.
            qtreeRow = filerDS.Qtree.FindByQtreeID((int)QtreeID);
            if (qtreeRow != null)
            {
                return qtreeRow.Name;
            }
            else
            {
                MessageBox.Show("Can't find QtreeID: " + QtreeID + " in Qtree table.");
            }
            return null;
        }

        public long GetQtreeIDByName(long ControllerID, long VolumeID, string QtreeName)
        {
            FilerDataSet.QtreeRow[] qtreeRows = null;

            // Returns -1 for a null name but 0 when no single row matches, after a message. When
            // GetLUNIDbyName receives 0, it adds "QtreeID = 0" to its LUN filter.
            if (QtreeName == null) return -1;

            qtreeRows = (FilerDataSet.QtreeRow[])filerDS.Qtree.Select("Name = '" + QtreeName +
                "' AND FilerID = " + ControllerID + " AND VolumeID = " + VolumeID);

            if (qtreeRows.Length == 1)
            {
                return qtreeRows[0].QtreeID;
            }
            else
            {
                MessageBox.Show("Can't find QtreeName: " + QtreeName + " in Qtree table.");
            }
            return 0;
        }

        public FilerDataSet.StorageSystemRow GetStorageSystemRowByFilerID(long id)
        {
            FilerDataSet.StorageSystemRow[] row = null;
            row = (FilerDataSet.StorageSystemRow[])
                filerDS.StorageSystem.Select("PrimaryFilerID = " + id + " OR PartnerFilerID = " + id);
            if (row.Length == 1)
            {
                return row[0];
            }
            else
            {
                MessageBox.Show("Can't find FilerID: " + id + " in StorageSystem table.");
            }
            return null;
        }

        public string GetClusterNameByFilerID(long id)
        {
            // Throws when GetStorageSystemRowByFilerID returns null.
            return GetStorageSystemRowByFilerID(id).ClusterName;
        }

        public string GetProjectName()
        {
            // Expects the Project table to hold exactly one row; with zero or several rows the
            // result is null.
            if (filerDS.Project.Rows.Count == 1)
            {
                return ((FilerDataSet.ProjectRow)filerDS.Project.Rows[0]).ProjectName;
            }
            return null;
        }

        public string GetCustomerName()
        {
            if (filerDS.Project.Rows.Count == 1)
            {
                return ((FilerDataSet.ProjectRow)filerDS.Project.Rows[0]).CompanyName;
            }
            return null;
        }

        public string GetShelfModuleControllerID(int StackID, string ModuleSlot)
        {
            FilerDataSet.ShelfStackRow stack = null;
            long ret = -1;
            stack = filerDS.ShelfStack.FindByStackID(StackID);
            // Maps a shelf module slot name to one of the stack's controller IDs. "A", "InA" and
            // "OutB" read InAFilerID; "B", "InB" and "OutA" read InBFilerID. Any other slot
            // returns "-1" as text, and a missing stack throws.
            switch (ModuleSlot)
            {
                case "InA":
                case "A":
                    ret = stack.InAFilerID;
                    break;
                case "InB":
                case "B":
                    ret = stack.InBFilerID;
                    break;
                case "OutA":
                    ret = stack.InBFilerID;
                    break;
                case "OutB":
                    ret = stack.InAFilerID;
                    break;
            }

            return ret.ToString();
        }

        public string GetShelfModuleController(int StackID, string ModuleSlot)
        {
            // The text ID is parsed back to a number. -1 gives null; any other ID is resolved to a
            // hostname and must exist as a Filer row.
            long ret = Convert.ToInt64(GetShelfModuleControllerID(StackID, ModuleSlot));
            if (ret == -1)
            {
                return null;
            }
            return filerDS.Filer.FindByFilerID((int)ret).Hostname;
        }

        public long GetShelfModuleControllerSlot(int StackID, string ModuleSlot)
        {
            // Returns the PCI slot of the controller port wired to this module, or -1 when nothing
            // is wired.
            long portid = Convert.ToInt64(GetShelfModulePortID(StackID, ModuleSlot));
            if (portid == -1)
            {
                return -1;
            }
            return filerDS.FilerPort.FindByPortID((int)portid).Slot;
        }

        public string GetShelfModulePort(int StackID, string ModuleSlot)
        {
            long portid = Convert.ToInt64(GetShelfModulePortID(StackID, ModuleSlot));
            if (portid == -1)
            {
                return null;
            }
            return filerDS.FilerPort.FindByPortID((int)portid).PortName;
        }

        public string GetShelfModulePortID(int StackID, string ModuleSlot)
        {
            FilerDataSet.ShelfStackRow stack = null;
            long ret = -1;
            stack = filerDS.ShelfStack.FindByStackID(StackID);
            // Unlike GetShelfModuleControllerID, each slot reads its own port column: InA, InB,
            // OutA or OutB. Unknown slots return "-1" as text.
            switch (ModuleSlot)
            {
                case "InA":
                case "A":
                    ret = stack.InAFilerPortID;
                    break;
                case "InB":
                case "B":
                    ret = stack.InBFilerPortID;
                    break;
                case "OutA":
                    ret = stack.OutAFilerPortID;
                    break;
                case "OutB":
                    ret = stack.OutBFilerPortID;
                    break;
            }

            return ret.ToString();
        }

        public long GetPortID(long ControllerID, string PortName)
        {
            FilerDataSet.FilerPortRow[] result = null;
            // PortName is matched exactly within one controller. -1 when there is no match or more
            // than one.
            result = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("FilerID = " + ControllerID + " AND PortName = '" + PortName + "'");
            if (result.Length == 1)
            {
                return result[0].PortID;
            }
            return -1;
        }

        public FilerDataSet.StorageSystemRow GetStorageSystemRowByClusterID(long id)
        {
            FilerDataSet.StorageSystemRow[] row = null;
            // Null, after a message, unless exactly one system has this ClusterID.
            row = (FilerDataSet.StorageSystemRow[])filerDS.StorageSystem.Select("ClusterID = " + id);
            if (row.Length == 1)
            {
                return row[0];
            }
            else
            {
                MessageBox.Show("Can't find ClusterID: " + id + " in StorageSystem table.");
            }
            return null;
        }

        public FilerDataSet.FlexVolRow GetFlexvolRowByFlexVolID(int id)
        {
            FilerDataSet.FlexVolRow result = null;
            result = filerDS.FlexVol.FindByFlexVolID(id);
            if (result != null)
            {
                return result;
            }
            else
            {
                MessageBox.Show("Can't find FlexvolID: " + id + " in Flexvol table.");
            }
            return null;
        }

        public FilerDataSet.QtreeRow GetQtreeRowByID(int id)
        {
            FilerDataSet.QtreeRow result = null;
            result = filerDS.Qtree.FindByQtreeID(id);
            if (result != null)
            {
                return result;
            }
            else
            {
                MessageBox.Show("Can't find QtreeID: " + id + " in Qtree table.");
            }
            return null;
        }

        public long GetVfiler0ID(int ControllerID)
        {
            // Every controller is expected to have a MultiStore row named "vfiler0", which
            // MakeVfiler0 creates. Otherwise this shows a message and returns 0. An unknown
            // ControllerID throws while building that message.
            FilerDataSet.MultiStoreRow[] vf0Rows = (FilerDataSet.MultiStoreRow[])filerDS.MultiStore.Select("FilerID = " + ControllerID + " AND Name = 'vfiler0'");
            FilerDataSet.MultiStoreRow vf0Row = null;

            if (vf0Rows.Length == 1)
            {
                vf0Row = vf0Rows[0];
                return vf0Row.vFilerID;
            }

            MessageBox.Show("Can't find vfiler0 on Filer: " + filerDS.Filer.FindByFilerID(ControllerID).Hostname);
            return 0;
        }

        public FilerDataSet.AggregateRow GetAggregateRowByAggrID(int id)
        {
            FilerDataSet.AggregateRow result = null;
            result = filerDS.Aggregate.FindByAggregateID(id);
            if (result != null)
            {
                return result;
            }
            else
            {
                MessageBox.Show("Can't find AggregateID: " + id + " in Aggregate table.");
            }
            return null;
        }

        public long GetVolumeIDbyName(int ControllerID, string VolName)
        {
            // Returns the first match even if several volumes on the controller share the name, or
            // -1 when none does.
            FilerDataSet.FlexVolRow[] volRows = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("Name = '" + VolName + "' AND FilerID = " + ControllerID);
            if (volRows.Length > 0)
            {
                return volRows[0].FlexVolID;
            }
            return -1;
        }

        public string GetSwitchNameBySwitchID(int SwitchID)
        {
            FilerDataSet.FCSwitchRow result = null;
            result = filerDS.FCSwitch.FindBySwitchID(SwitchID);
            if (result != null)
            {
                return result.Name;
            }
            else
            {
                MessageBox.Show("Can't find SwitchID: " + SwitchID + " in FCSwitch table.");
            }
            return null;
        }

        public long GetSwitchModuleSlotByPortID(int PortID)
        {
            FilerDataSet.FCSwitchPortRow portRow = null;
            FilerDataSet.FCSwitchModuleRow moduleRow = null;
            portRow = filerDS.FCSwitchPort.FindByPortID(PortID);
            // A port with ModuleID -1 has no module row and is reported as slot 1. Otherwise the
            // module's Slot is returned, and that module row must exist.
            if (portRow.ModuleID != -1) //If Module ID is not null
            {
                moduleRow = filerDS.FCSwitchModule.FindByModuleID(portRow.ModuleID);
                return Convert.ToInt64(moduleRow.Slot);
            }
            else //No Module ID
            {
                return 1;
            }
        }

        public long GetSwitchIDByConnectedPortID(int PortID, NodeType PortType)
        {
            FilerDataSet.FCSwitchPortRow[] result = null;
            result = (FilerDataSet.FCSwitchPortRow[])filerDS.FCSwitchPort.Select("ConnectedItemType = " + (int)PortType +
                " AND ConnectedItemID = " + PortID);
            // -1 unless exactly one switch port points at this item with this type.
            if (result.Length == 1)
            {
                return result[0].SwitchID;
            }
            return -1;
        }

        public long GetTargetPortCount(long FilerID)
        {
            // Counts rows whose PortType is exactly "FC" and PortMode exactly "Target".
            // GetTargetPortIDList uses the same filter, so the two stay consistent.
            FilerDataSet.FilerPortRow[] TargetPorts = (FilerDataSet.FilerPortRow[])filerDS.FilerPort.Select("FilerID = " + FilerID +
                        " AND PortType = 'FC' AND PortMode = 'Target'");
            return TargetPorts.Length;
        }

        public List<long> GetTargetPortIDList(long Filerid)
        {
            List<long> TargetPortList = new List<long>();
            FilerDataSet.FilerPortRow TargetPort;
            foreach (DataRow Row in filerDS.FilerPort.Select("FilerID = " + Filerid +
                    " AND PortType = 'FC' AND PortMode = 'Target'"))
            {
                TargetPort = (FilerDataSet.FilerPortRow)Row;
                TargetPortList.Add(TargetPort.PortID);
            }
            return TargetPortList;
        }

        public bool FindEveryoneFullControlACL(long ShareID)
        {
            // True when the share has at least one ACL row giving "Everyone" "Full Control", both
            // matched as exact text.
            FilerDataSet.ACLRow[] ACLRows = (FilerDataSet.ACLRow[])filerDS.ACL.Select("CIFSShareID = " + ShareID +
                " AND ACLUserGroup = 'Everyone' AND ACLRight = 'Full Control'");
            if (ACLRows.Length > 0) return true;
            return false;
        }

        public string CreateClusterNamefromClusterID(int id)
        {
            // Returns "primary" or "primary/partner"; the partner is added only when Clustered is
            // set and its Filer row exists. Each hostname comes from GetHostnamebyFilerID.
            FilerDataSet.StorageSystemRow row = filerDS.StorageSystem.FindByClusterID(id);
            string returnstring = null;
            if (row != null)
            {
                returnstring = GetHostnamebyFilerID(row.PrimaryFilerID.ToString());
                if (row.Clustered && filerDS.Filer.FindByFilerID(row.PartnerFilerID) != null)
                {
                    returnstring += "/" + GetHostnamebyFilerID(row.PartnerFilerID.ToString());
                }
            }
            else
            {
                MessageBox.Show("Can't find ClusterID: " + id + " in StorageSystem table.");
            }
            return returnstring;
        }
        
        public bool CheckForExistingFilerAggrCombo(string Controller, string AggrName, long CurrentRecordID)
        {
            long FilerID = 0;
            FilerDataSet.AggregateRow[] result = null;

            // An empty controller name never collides. Otherwise the result is true when another
            // aggregate on the same controller has this name; CurrentRecordID is excluded in the
            // filter.
            if (string.IsNullOrEmpty(Controller))
            {
                return false;
            }
            FilerID = GetFilerIDbyHostname(Controller);

            result = (FilerDataSet.AggregateRow[])filerDS.Aggregate.Select("FilerID = " + FilerID +
                " AND Name = '" + AggrName + "' AND AggregateID <> " + CurrentRecordID);

            if (result.Length > 0)
            {
                if (result[0].AggregateID == CurrentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForExistingFilerVolumeQtreeCombo(string Controller, string Volname, string QtreeName, int currentRecordID)
        {
            int FilerID = 0;
            long VolumeID = 0;
            FilerDataSet.QtreeRow[] result = null;

            // Resolves the controller, then the volume by name, and looks for a qtree with this
            // name in that volume. The result is false when the first match is the record being
            // edited.
            if (string.IsNullOrEmpty(Controller) | string.IsNullOrEmpty(Volname))
            {
                return false;
            }
            FilerID = GetFilerIDbyHostname(Controller);
            VolumeID = GetVolumeIDbyName(FilerID, Volname);

            result = (FilerDataSet.QtreeRow[])filerDS.Qtree.Select("FilerID = " + FilerID +
                " AND Name = '" + QtreeName + "' AND VolumeID = " + VolumeID);

            if (result.Length > 0)
            {
                if (result[0].QtreeID == currentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForExistingQtreeLUNCombo(string LUNName, long DestQtreeID, long currentRecordID = -1)
        {
            // LUN names are checked per qtree. With the default currentRecordID of -1, any match
            // counts as a collision.
            FilerDataSet.LUNRow[] result = (FilerDataSet.LUNRow[])filerDS.LUN.Select("QtreeID = " + DestQtreeID +
                " AND Name = '" + LUNName + "'");

            if (result.Length > 0)
            {
                if (result[0].LUNID == currentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForExistingVolumeLUNCombo(string LUNName, long DestVolumeID, long currentRecordID = -1)
        {
            FilerDataSet.LUNRow[] result = null;
            // Only LUNs placed directly in the volume (QtreeID -1) are checked, and the current
            // record is excluded in the filter.
            result = (FilerDataSet.LUNRow[])filerDS.LUN.Select("VolumeID = " + DestVolumeID +
                " AND Name = '" + LUNName + "' and QtreeID=-1 AND LUNID<>" + currentRecordID);

            if (result.Length > 0)
            {
                if (result[0].LUNID == currentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForExistingFilerVolumeCombo(string Controller, string VolName, int CurrentRecordID)
        {
            int FilerID = 0;
            FilerDataSet.FlexVolRow[] result = null;

            // Volume names are checked per controller. The result is false when the first
            // same-named volume is the record being edited.
            if (string.IsNullOrEmpty(Controller))
            {
                return false;
            }
            FilerID = GetFilerIDbyHostname(Controller);

            result = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("FilerID = " + FilerID + " AND Name = '" + VolName + "'");

            if (result.Length > 0)
            {
                if (result[0].FlexVolID == CurrentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForExistingFilerName(string Controller, int CurrentRecordID)
        {
            int FilerID = 0;
            FilerDataSet.FilerRow result = null;

            if (string.IsNullOrEmpty(Controller))
            {
                return false;
            }
            // Compares the found controller's ClusterID, not its FilerID, with CurrentRecordID. A
            // hostname already owned by the storage system being edited is therefore not a
            // collision.
            FilerID = GetFilerIDbyHostname(Controller);
            if (FilerID >= 0)
            {
                result = filerDS.Filer.FindByFilerID(FilerID);

                if (result.ClusterID == CurrentRecordID)
                {
                    return false;
                }
                return true;
            }
            return false;
        }

        public bool CheckForNameCollision(long ParentID, NodeType ParentType, string NameToCheck, NodeType CheckType, long CurrentRecordID)
        {
            // Only a FlexVolume parent with LUN or Qtree children is checked. Every other
            // combination returns false.
            switch (ParentType)
            {
                case NodeType.FlexVolume:
                    switch (CheckType)
                    {
                        case NodeType.LUN:
                            if (filerDS.LUN.Select("Name = '" + NameToCheck + "' AND VolumeID = " + ParentID + " AND LUNID <> " + CurrentRecordID).Length > 0)
                            {
                                return true;
                            }
                            break;
                        case NodeType.Qtree:
                            if (filerDS.Qtree.Select("Name = '" + NameToCheck + "' AND VolumeID = " + ParentID + " AND QtreeID <> " + CurrentRecordID).Length > 0)
                            {
                                return true;
                            }
                            break;
                    }
                    break;
            }
            return false;
        }

        public bool CabinetCollision(string ItemCabinet, int ItemSlot, int ItemRU, string CompareCabinet, int CompareSlot, int CompareRU)
        {
            long ItemEnd = 0;
            long ItemStart = 0;
            long CompareEnd = 0;
            long CompareStart = 0;

            // A compare slot of -1 means the item is not placed, so it never collides.
            if (CompareSlot == -1)
            {
                return false;
            }

            //Are they in the same cabinet?
            if (ItemCabinet != CompareCabinet)
            {
                return false;
            }

            //See if the starting or ending U is in the interval of the other.
            ItemEnd = ItemSlot + ItemRU - 1;
            ItemStart = ItemSlot;
            CompareEnd = CompareSlot + CompareRU - 1;
            CompareStart = CompareSlot;
            if (ItemEnd >= CompareStart && ItemEnd <= CompareEnd)
            {
                return true;
            }
            if (ItemStart <= CompareEnd && ItemStart >= CompareStart)
            {
                return true;
            }
            if (CompareStart >= ItemStart && CompareStart <= ItemEnd)
            {
                return true;
            }
            return false;
        }

        public bool CheckForCabinetSlotCollisions2(int clusterid, string cabinet, int slot, int diskShelfID)
        {
            FilerDataSet.DiskShelfRow[] drs = null;
            FilerDataSet.DiskShelfRow ds = null;
            int maxslotallowed = 39;
            int itemRU;
            int compareRU;

            // Returns true when putting shelf diskShelfID at this slot in this cabinet would pass
            // the slot limit, or overlap another shelf of the cluster or one of the cluster's
            // controllers.
            drs = (FilerDataSet.DiskShelfRow[])filerDS.DiskShelf.Select("clusterid =" + clusterid);
            ds = filerDS.DiskShelf.FindByDiskShelfID(diskShelfID);

            // The limit actually used is 40, and 39 for DS4243 models, as the comment below
            // describes.
            maxslotallowed = 40;

            //DS4243 disk sheleves have a cabinet slot of 4 RUs instead of 3.
            //so the DS4243 is restricted to a 1 less position per cabinet.

            if ((ds.ShelfModel.Contains("DS4243") == false && slot > maxslotallowed) || 
                (ds.ShelfModel.Contains("DS4243") == true && slot > maxslotallowed - 1))
            {
                return true;
            }

            // GetShelfRU returns 0 for models it does not know. The item's range then ends one
            // slot before it starts.
            itemRU = GetShelfRU(ds.ShelfModel);

            foreach (DataRow buf in drs)
            {
                compareRU = 0;
                ds = (FilerDataSet.DiskShelfRow)buf;

                // The shelf is skipped only when its stored cabinet and slot equal the new ones.
                // When it is being moved, it is compared with its own old position.
                if (ds.DiskShelfID == diskShelfID && ds.Cabinet.ToString() == cabinet && ds.CabinetSlot == slot)
                {
                    continue;
                }
                compareRU = GetShelfRU(ds.ShelfModel);

                if (CabinetCollision(cabinet, slot, itemRU, ds.Cabinet.ToString(), ds.CabinetSlot, compareRU))
                {
                    return true;
                }
            }

            FilerDataSet.StorageSystemRow ssr = filerDS.StorageSystem.FindByClusterID(clusterid);
            FilerDataSet.FilerRow FilerRow = null;
            FilerDataSet.FilerRow FilerRow2 = null;
            long controllerRU = 3;
            if (ssr != null)
            {
                FilerRow = filerDS.Filer.FindByFilerID(ssr.PrimaryFilerID);
                // The controller's height comes from the platform catalog through GetRackUnits.
                // The partner check below reuses the primary's value.
                controllerRU = GetRackUnits(FilerRow.Model, NodeType.Controller);
                if (CabinetCollision(cabinet, slot, itemRU, FilerRow.Cabinet.ToString(), FilerRow.CabinetSlot, (int)controllerRU))
                {
                    return true;
                }

                //Partner controllers sharing the chassis take no extra cabinet space.
                if (ssr.Clustered)
                {
                    FilerRow2 = filerDS.Filer.FindByFilerID(ssr.PartnerFilerID);
                    if (!isSingleEnclosure(FilerRow2.Model))
                    {
                        if (CabinetCollision(cabinet, slot, itemRU, FilerRow2.Cabinet.ToString(), FilerRow2.CabinetSlot, (int)controllerRU))
                        {
                            return true;
                        }
                    }
                }
            }
            return false;
        }

        public static bool isSingleEnclosure(string Model)
        {
            GaldaLor.Synergy.Data.DM.PlatformModelRow platformRow;
            platformRow = SynergyDataManager.GetGaldaLorPlatform(Model);

            // Reads SDS_SingleEnclosureCluster from the platform catalog. An unknown model or a
            // null flag counts as false.
            if ((platformRow != null) && (!platformRow.IsSDS_SingleEnclosureClusterNull()) && (Convert.ToBoolean(platformRow.SDS_SingleEnclosureCluster)))
                return true;
            else    
                return false;
        }

        //Return ParityDiskCount per RaidGroup for a given RaidGroup
        public long ParityDisksPerRG(string RAIDType)
        {
            // An unknown RAID type returns 0, the same as RAID0.
            long retValue = 0;
            switch (RAIDType)
            {
                case "RAID-DP":
                    retValue = 2;
                    break;
                case "RAID4":
                    retValue = 1;
                    break;
                case "RAID0":
                    retValue = 0;
                    break;
            }
            return retValue;
        }

        //Return the minimum number of disks per RaidGroup for a given RaidGroup
        public long MinDisksPerRG(string RAIDType)
        {
            // An unknown RAID type returns 1.
            long retValue = 1;
            switch (RAIDType)
            {
                case "RAID-DP":
                    retValue = 3;
                    break;
                case "RAID4":
                    retValue = 2;
                    break;
                case "RAID0":
                    retValue = 1;
                    break;
            }
            return retValue;
        }

        //Given the number of disks of all same size, 
        // returns the usable space (after subtracting parity disks), 
        // given the usage options chosen by users
        public static uint CalculateDisksUsableSize(string DiskModel, long DiskCount, long RGSize,
            string RaidType, double SnapReserve, bool SyncMirrored, FilerDataSet filerDS,
            string unit = "MB", bool includeParityDisks = true)
        {
            // Usable space works like this: halve the disks for SyncMirror, split them into
            // RGCount = ceil(disks / RGSize) groups and subtract parity per group. Then take (data
            // disks × right-sized MB − 20.5 per data disk) × 0.9 × (1 − SnapReserve). Example: 28
            // disks of 1,000,000 MB, RGSize 16, 2 parity per group, SnapReserve 0. That gives 2
            // groups, 24 data disks and (24,000,000 − 492) × 0.9 ≈ 21,599,557 MB.
            uint result = 0;
            int diskCapacity = 0;
            long minDisksPerRG = 0;
            uint RGCount = 0;
            long ParityDisksPerRG = 2;
            long TotParityDisks = 0;
            long TotDataDisks = 0;
            ulong usableSpace = 0;
            long leftOverDisks = 0;
            long leftOvers = 0;


            SpaceCalculator spCalc = new SpaceCalculator(filerDS);

            if (DiskModel == null)
            {
                return 0;
            }
            if (DiskCount == 0)
            {
                return 0;
            }

            if (includeParityDisks)
                ParityDisksPerRG = spCalc.ParityDisksPerRG(RaidType);
            else
                ParityDisksPerRG = 0;


            // An RGSize below SpaceCalculator's minimum for the RAID type is raised to that
            // minimum before it is used as a divisor.
            minDisksPerRG = (long)spCalc.MinDisksPerRG(RaidType);
            if (RGSize < minDisksPerRG)
            {
                RGSize = minDisksPerRG;
            }
            if (SyncMirrored)
            { // SyncMirror: only half of the disks hold data
                // An odd disk count drops the unpaired disk, so 9 mirrored disks count as 4.
                if (DiskCount % 2 == 0)
                {
                    DiskCount = DiskCount / 2;
                }
                else
                {
                    DiskCount = (DiskCount - 1) / 2;
                }
            }
            RGCount = (uint)Math.Ceiling((Convert.ToDouble(DiskCount) / RGSize));
            leftOverDisks = DiskCount % RGSize;

            if (string.IsNullOrEmpty(DiskModel))
            {
                return 0;
            }
            diskCapacity = spCalc.helperGetDiskRightSize_MB(DiskModel, filerDS);
            if (diskCapacity <= 0)
            {
                return 0;
            }
            TotParityDisks = RGCount * ParityDisksPerRG;
            TotDataDisks = DiskCount - TotParityDisks;
            // When parity takes every disk, such as 4 disks in two groups with 2 parity each, the
            // result is 0.
            if (TotDataDisks < 1)
            {
                return result;
            }

            leftOvers = Convert.ToInt64(TotDataDisks * 20.5);
            if (diskCapacity * TotDataDisks - leftOvers <= 0)
            {
                return 0;
            }

            usableSpace = Convert.ToUInt64((diskCapacity * TotDataDisks - leftOvers) * 0.9 * (1.0 - SnapReserve));
            // GB and TB use integer division of the MB total and truncate. An unknown unit leaves
            // 0. Convert.ToUInt32 throws an OverflowException when the result passes the uint
            // range; in KB that happens above 4,194,303 MB of usable space.
            switch (unit)
            {
                case "KB":
                    result = Convert.ToUInt32(usableSpace * 1024);
                    break;
                case "MB":
                    result = Convert.ToUInt32(usableSpace);
                    break;
                case "GB":
                    result = Convert.ToUInt32(usableSpace / 1024);
                    break;
                case "TB":
                    result = Convert.ToUInt32(usableSpace / 1024 / 1024);
                    break;
            }
            return result;
        }

        //Get Racked units associated for a given controller or shelf model
        public long GetRackUnits(string ModelName, NodeType ModelType)
        {
            // Controller heights come from the platform catalog, and a null catalog row throws.
            // Every shelf counts as 3 here, unlike GetShelfRU, which gives 4 for DS4243.
            switch (ModelType)
            {
                case NodeType.Controller:
                    return SynergyDataManager.GetGaldaLorPlatform(ModelName).RackUnits;
                    
                case NodeType.Shelf:
                    return 3;
                default:
                    return 0;
            }
        }

        //Given disk model, return disk size, subtracting appropriate size for different filers
        public double helperGetDiskRightSize_MB(string DiskSize, FilerDataSet filerDS)
        {
            // A model containing none of "ATA", "SAS" or "FC" is treated as a V-Series LUN name
            // and looked up in VSeriesLUN. Physical drives use the catalog's
            // RightSizedCapacity_KiB divided by 1024. The result is 0 when nothing matches.
            bool isLUN = false;
            if (GetDiskType(DiskSize) == "LUN")
            {
                isLUN = true;
            }

            GaldaLor.Synergy.Data.DM.DriveRow drdsNADrives = null;

            if (!isLUN)
            {
                drdsNADrives = SynergyDataManager.GetDiskDrive(DiskSize);  //gets the requested drive
                if (drdsNADrives == null)
                    return 0;

                return Convert.ToDouble(drdsNADrives.RightSizedCapacity_KiB / 1024);
            }
            else
            {
                FilerDataSet.VSeriesLUNRow[] vSeriesRows = (FilerDataSet.VSeriesLUNRow[])filerDS.VSeriesLUN.Select("VSeriesLunName='" + DiskSize + "'");

                if (vSeriesRows.Length > 0)
                {
                    return vSeriesRows[0].VSeriesLunONTAPSize_MB;
                }
            }

            return 0;
        }

        //Number of RU for a given shelf
        public static int GetShelfRU(string shelfModel)
        {
            // Matches by substring, so any model containing "DS14" counts as 3 RU and any
            // containing "DS4243" as 4. Everything else is 0.
            if (shelfModel.Contains("DS14") | shelfModel.Contains("DiskShelf14-HA"))
            {
                return 3;
            }
            if (shelfModel.Contains("DS4243"))
            {
                return 4;
            }
            return 0;
        }

        //Highest shelf ID allowed for a given stack type
        public int getMaxShelfID(string stackType)
        {
            // Stack types are matched by substring. DS14 stacks allow shelf IDs up to 6, DS4243 up
            // to 98, and others 0.
            if (stackType.Contains("DS14"))
            {
                return 6;
            }
            if (stackType.Contains("DS4243"))
            {
                return 98;
            }
            return 0;
        }

        //Maximum number of shelves in a stack of a given type
        public int getMaxShelfInStack(string stackType)
        {
            // At most 6 shelves in a DS14 stack and 10 in a DS4243 stack; an unknown type gives 0.
            if (stackType.Contains("DS14"))
            {
                return 6;
            }
            if (stackType.Contains("DS4243"))
            {
                return 10;
            }
            return 0;
        }

        public static double ConvertSize(double Size, string InputUnit, string ConvertUnit)
        {
            double converted = 0;
            // Equal unit names short-circuit, even names UnitConvert does not know. Otherwise an
            // unknown unit converts to 0. 2 GB to MB gives 2048.
            if (InputUnit == ConvertUnit)
            {
                converted = Size;
            }
            else
            {
                converted = Size * UnitConvert(InputUnit, ConvertUnit);
            }
            return converted;
        }

        public static double UnitConvert(string SrcUnit, string DestUnit)
        {
            // Returns the factor that turns a SrcUnit value into DestUnit, in 1024 steps. Unit
            // names are case-sensitive ("GB", not "gb"), and any pair not listed returns 0.
            switch (SrcUnit)
            {
                case "GB":
                    switch (DestUnit)
                    {
                        case "GB":
                            return 1;
                        case "TB":
                            return 1.0 / 1024;
                        case "MB":
                            return 1024;
                        case "KB":
                            return 1024 * 1024;
                    }
                    break;
                case "TB":
                    switch (DestUnit)
                    {
                        case "GB":
                            return 1024;
                        case "TB":
                            return 1;
                        case "MB":
                            return 1024 * 1024;
                        case "KB":
                            return 1024 * 1024 * 1024;
                    }
                    break;
                case "MB":
                    switch (DestUnit)
                    {
                        case "GB":
                            return 1.0 / 1024;
                        case "TB":
                            return 1.0 / (1024 * 1024);
                        case "MB":
                            return 1;
                        case "KB":
                            return 1024;
                    }
                    break;
                case "KB":
                    switch (DestUnit)
                    {
                        case "GB":
                            return 1.0 / (1024 * 1024);
                        case "TB":
                            return 1.0 / (1024.0 * 1024 * 1024);
                        case "MB":
                            return 1.0 / 1024;
                        case "KB":
                            return 1;
                    }
                    break;
            }
            return 0;
        }


        public long helperGetDiskRAWSize_GB(string DiskSize, FilerDataSet filerDS)
        {
            // Gets the RAW, right-sized disk size in GB, applicable to 
            // physical disk drives and LUNS

            bool isLUN = false;
            GaldaLor.Synergy.Data.DM.DriveRow drdsNADrives = null;
            // Physical drives return the catalog's MarketingCapacity_GB rounded to a long. LUNs
            // return their ONTAP size in MB divided by 1024.
            if (GetDiskType(DiskSize) == "LUN")
            {
                isLUN = true;
            }

            if (!isLUN)
            {
                drdsNADrives = SynergyDataManager.GetDiskDrive(DiskSize);  //gets the requested drive
                if (drdsNADrives == null)
                    return 0;

                return Convert.ToInt64(drdsNADrives.MarketingCapacity_GB);
            }
            else
            {
                FilerDataSet.VSeriesLUNRow[] vSeriesRows = (FilerDataSet.VSeriesLUNRow[])filerDS.VSeriesLUN.Select("VSeriesLunName='" + DiskSize + "'");

                if (vSeriesRows.Length > 0)
                {
                    return vSeriesRows[0].VSeriesLunONTAPSize_MB/1024;
                }
            }

            return 0;
        }

        public string GetDiskType(string diskModel)
        {
            // Null throws at Trim, and a blank string returns empty. Checks run in order: "SATA"
            // contains "ATA" and so is ATA, "SAS" and "FC" map to FC, and everything else is LUN.
            if (diskModel.Trim().Length == 0)
            {
                return string.Empty;
            }
            string returnValue = string.Empty;

            if (diskModel.Contains("ATA"))
            {
                returnValue = "ATA";
            }
            else if (diskModel.Contains("SAS") || diskModel.Contains("FC"))
            {
                returnValue = "FC";
            }
            else
            {
                returnValue = "LUN";
            }
            return returnValue;
        }

        //Find the disk shelf with the given stack ID and shelf ID.
        public FilerDataSet.DiskShelfRow FindDiskShelfByStackAndShelfID(long StackID, long ShelfID)
        {
            FilerDataSet.DiskShelfRow[] resRows = null;
            // Null unless exactly one shelf has this stack ID and shelf ID.
            resRows = (FilerDataSet.DiskShelfRow[])filerDS.DiskShelf.Select("StackID= " + StackID + " And ShelfID = " + ShelfID);
            if (resRows.Length == 1)
                return resRows[0];
            return null;
        }

        public int getNextStackNumberInCluster(long ClusterID)
        {
            FilerDataSet.ShelfStackRow[] ssr = null;
            // Sorts by StackNumber and returns the highest plus one, so gaps are not reused:
            // stacks 1 and 3 give 4. A cluster with no stacks gives 1.
            ssr = (FilerDataSet.ShelfStackRow[])filerDS.ShelfStack.Select("ClusterID=" + ClusterID, "StackNumber");
            if (ssr.Length > 0)
            {
                return ssr[ssr.Length - 1].StackNumber + 1;
            }
            return 1;
        }

        public long GetAggrUsedSpace_MB(int AggrID)
        {
            FilerDataSet.AggregateRow aggregateRow;
            long volsize;

            volsize = 0;

            // Adds the guaranteed space of every flexvol in the aggregate, as computed by
            // SpaceCalculator, each rounded to a long. An unknown AggrID throws.
            aggregateRow = filerDS.Aggregate.FindByAggregateID(AggrID);
            SpaceCalculator spCalc = new SpaceCalculator(filerDS);
            foreach (FilerDataSet.FlexVolRow flexvolRow in aggregateRow.GetFlexVolRows())
            {
                volsize += Convert.ToInt64(spCalc.GetFlexvolGuaranteedSpace(flexvolRow, "MB"));
            }

            return volsize;
        }

        //Get the total number of cabinets needed for a given storage system
        public long GetMaxCabinetCount_V2(int ssid)
        {
            // The result is at least 1 and at least the highest cabinet number the controllers
            // use. Without Feature_Advanced it estimates from rack units: 3 per shelf plus the
            // controller's RU, doubled when clustered, divided by 42, plus one. With 10 shelves
            // and a 3 RU controller pair, (30 + 6) / 42 + 1 = 1; with 14 shelves, (42 + 6) / 42 +
            // 1 = 2. With Feature_Advanced it uses the highest cabinet number holding a shelf.
            long maxCab = 1;
            long len = 0;

            FilerDataSet.FilerRow parentrow = null;

            FilerDataSet.StorageSystemRow ssrow = filerDS.StorageSystem.FindByClusterID(ssid);
            parentrow = filerDS.Filer.FindByFilerID(ssrow.PrimaryFilerID);

            if (!Feature_Advanced)
            {
                int disksCumUU = filerDS.DiskShelf.Select("clusterID = " + ssid).Length;
                long rackSizeUU = SynergyDataManager.GetGaldaLorPlatform(parentrow.Model).RackUnits;

                if (Convert.ToInt16(parentrow.Cabinet) > maxCab)
                    maxCab = Convert.ToInt32(parentrow.Cabinet);

                if (ssrow.Clustered) //If clustered
                {
                    parentrow = filerDS.Filer.FindByFilerID(ssrow.PartnerFilerID);
                    if (Convert.ToInt32(parentrow.Cabinet) > maxCab)
                        maxCab = Convert.ToInt64(parentrow.Cabinet);

                    rackSizeUU *= 2;
                }

                len = (disksCumUU * 3 + rackSizeUU) / 42 + 1;
                if (len > maxCab)
                    maxCab = len;
            }
            else
            {
                if (Convert.ToInt32(parentrow.Cabinet) > maxCab)
                    maxCab = Convert.ToInt64(parentrow.Cabinet);

                // GetMaxCabinetByShelves_V2 goes through every stack of the controller's cluster,
                // so partner shelves are included too.
                len = GetMaxCabinetByShelves_V2(ssrow.PrimaryFilerID);
                if (len > maxCab)
                    maxCab = len;

                bool isSingleEnclosureCluster = isSingleEnclosure(ssrow.Model);

                // Fabric and stretch MetroCluster systems are treated as separate enclosures even
                // on platforms flagged as single-enclosure.
                if (parentrow.StorageSystemRow.IsFabricMetroClusterNull() == false && parentrow.StorageSystemRow.FabricMetroCluster == true)
                {
                    isSingleEnclosureCluster = false;
                }
                else if (parentrow.StorageSystemRow.IsStrechMetroClusterNull() == false && parentrow.StorageSystemRow.StrechMetroCluster == true)
                {
                    isSingleEnclosureCluster = false;
                }

                //Is there another Controller in the same system, 
                if (ssrow.Clustered == true && isSingleEnclosureCluster == false)
                {
                    parentrow = filerDS.Filer.FindByFilerID(ssrow.PartnerFilerID);
                    len = 0;
                    if (Convert.ToInt32(parentrow.Cabinet) > maxCab)
                        maxCab = Convert.ToInt64(parentrow.Cabinet);
                    len = GetMaxCabinetByShelves_V2(ssrow.PrimaryFilerID);
                    if (len > maxCab)
                        maxCab = len;
                }
            }
            return maxCab;
        }

        private long GetMaxCabinetByShelves_V2(int ControllerID)
        {
            /* 
             * Return the maximum cabinet ID that shelves are found in.
             * Note that this is not the same as the number of cabinets
             * needed for a cluster; cabinet numbering starts from 0!
             */

            long maxCab = 0;
            // Shelves are reached through the cluster's stack rows, so a shelf whose StackID
            // matches no stack of this cluster is not counted.
            long ClusterID = filerDS.Filer.FindByFilerID(ControllerID).ClusterID;
            FilerDataSet.ShelfStackRow ssrow;
            FilerDataSet.DiskShelfRow drow;

            foreach (DataRow buf in filerDS.ShelfStack.Select("ClusterID = " + ClusterID))
            {
                ssrow = (FilerDataSet.ShelfStackRow)buf;
                foreach (DataRow buf2 in filerDS.DiskShelf.Select("StackID = " + ssrow.StackID))
                {
                    drow = (FilerDataSet.DiskShelfRow)buf2;
                    if (drow.Cabinet > maxCab)
                        maxCab = drow.Cabinet;
                }
            }
            return maxCab;
        }

        public int GetDefaultIPSpaceID(int ControllerID)
        {
            // Counterpart of MakeDefaultIPSpace. A missing default-ipspace shows a message and
            // returns 0, and MakeVfiler0 and CreateDRVfiler then store that 0.
            FilerDataSet.IPSpaceRow[] argResult = (FilerDataSet.IPSpaceRow[])filerDS.IPSpace.Select("FilerID = " +
                ControllerID + " AND Name = 'default-ipspace'");
            FilerDataSet.IPSpaceRow results = null;

            if (argResult.Length == 1)
            {
                results = argResult[0];
                return results.IPSpaceID;
            }

            MessageBox.Show("Can't find default-ipspace on Filer: " + filerDS.Filer.FindByFilerID(ControllerID).Hostname);
            return 0;
        }

        public FilerDataSet.DiskAllocationRow AddDiskAllocationRow(string DiskModel, int ControllerID)
        {
            /* 
             * Either finds or creates a disk allocation row for the
             * given disk model and controller.
             */

            FilerDataSet.DiskAllocationRow newrow = null;
            // Matching is per controller on the exact disk model text. A new row starts with zero
            // allocated and zero assigned and is added but not accepted.
            FilerDataSet.DiskAllocationRow[] drs = (FilerDataSet.DiskAllocationRow[])filerDS.DiskAllocation.Select("FilerID = " +
                ControllerID + " AND DiskType = '" + DiskModel + "'");

            if (drs.Length == 0)
            { //this disk type has not been allocated before.
                newrow = filerDS.DiskAllocation.NewDiskAllocationRow();
                newrow.FilerID = ControllerID;
                newrow.DiskType = DiskModel;
                newrow.DisksAllocated = 0;
                newrow.DisksAssigned = 0;

                filerDS.DiskAllocation.AddDiskAllocationRow(newrow); //added new row to dataset. 
            }
            else
            { //There is an existing row using this disk.
                newrow = drs[0];
            }
            return newrow;
        }

        public void RemoveDiskAllocationRow(string DiskModel, int clusterID)
        {
            /*
             * Deletes the disk allocation row for a given disk model and cluster.
             */

            int findShelf = filerDS.DiskShelf.Select("Clusterid=" + clusterID + " And DiskType ='" + DiskModel + "'").Length;
            // Rows are removed only when no shelf of the cluster still uses this disk model. Then
            // the rows for the primary and, if set, the partner controller are deleted.
            // AcceptChanges commits every pending change in DiskAllocation, not just these
            // deletions.
            if (findShelf == 0)
            {
                FilerDataSet.StorageSystemRow clusterRow = filerDS.StorageSystem.FindByClusterID(clusterID);
                long primFilerID = clusterRow.PrimaryFilerID;

                long partFilerID = -1;
                FilerDataSet.DiskAllocationRow[] drs = (FilerDataSet.DiskAllocationRow[])filerDS.DiskAllocation.Select("FilerID = " +
                    primFilerID + " AND DiskType = '" + DiskModel + "'");

                if (!clusterRow.IsPartnerFilerIDNull())
                {
                    partFilerID = clusterRow.PartnerFilerID;
                }

                if (drs.Length > 0)
                {
                    foreach (FilerDataSet.DiskAllocationRow buf in drs)
                    {
                        buf.Delete();
                    }
                }

                if (partFilerID > -1)
                {
                    drs = (FilerDataSet.DiskAllocationRow[])filerDS.DiskAllocation.Select("FilerID = " +
                        partFilerID + " AND DiskType = '" + DiskModel + "'");

                    if (drs.Length > 0)
                    {
                        foreach (FilerDataSet.DiskAllocationRow buf in drs)
                        {
                            buf.Delete();
                        }
                    }

                }
                filerDS.DiskAllocation.AcceptChanges();
            }
        }

        public void UpdateDiskAllocations(long ControllerID)
        {
            // Recounts DisksAllocated for each allocation row of the controller from its raid
            // groups; Convert.ToInt16 throws above 32767. AcceptChanges then commits the whole
            // DiskAllocation table.
            FilerDataSet.DiskAllocationRow[] diskAllocations = (FilerDataSet.DiskAllocationRow[])filerDS.DiskAllocation.Select("FilerID = " + ControllerID);

            foreach (FilerDataSet.DiskAllocationRow diskAllocation in diskAllocations)
            {
                diskAllocation.DisksAllocated = Convert.ToInt16(GetDisksAllocated(ControllerID, diskAllocation.DiskType));
            }

            filerDS.DiskAllocation.AcceptChanges();
        }

        public void CreateSwitchPort(string PortName, int SwitchId, int ModuleID = -1, FCPortSpeed PortSpeed = FCPortSpeed.Auto, FCPortType PortType = FCPortType.Auto)
        {
            // Speed and type are stored as enum names. ModuleID -1 means the port has no module,
            // which GetSwitchModuleSlotByPortID reports as slot 1.
            FilerDataSet.FCSwitchPortRow newswitchport = filerDS.FCSwitchPort.NewFCSwitchPortRow();
            newswitchport.Name = PortName;
            newswitchport.SwitchID = SwitchId;
            newswitchport.ModuleID = ModuleID;
            newswitchport.Speed = PortSpeed.ToString();
            newswitchport.PortType = PortType.ToString();
            filerDS.FCSwitchPort.AddFCSwitchPortRow(newswitchport);
        }

        public long GetDisksAllocated(long ControllerID, string DiskType)
        {
            FilerDataSet.AggregateRow[] aggrs = null;
            long DiskCount = 0;
            int RGDisks = 0;
            // Counts disks of one exact model across all raid groups of the controller's
            // aggregates. Counts for a SyncMirrored aggregate are doubled, so 14 disks there count
            // as 28.
            aggrs = (FilerDataSet.AggregateRow[])filerDS.Aggregate.Select("FilerID = " + ControllerID);
            foreach (FilerDataSet.AggregateRow aggr in aggrs)
            {
                RGDisks = 0;
                foreach (FilerDataSet.RaidGroupRow rr in aggr.GetRaidGroupRows())
                {
                    foreach (FilerDataSet.RaidGroupDisksRow rsrr in rr.GetRaidGroupDisksRows())
                    {
                        if (rsrr.DiskSize == DiskType)
                        {
                            RGDisks += rsrr.Disks;
                        }
                    }
                }
                if (aggr.SyncMirrored == true)
                {
                    RGDisks *= 2;
                }
                DiskCount += RGDisks;
            }
            return DiskCount;
        }

        public bool isVolumeSnapMirrored(int volumeID, ref string sourceVol) 
        {
            // Looks only at the first SnapMirror row whose destination is this volume. When that
            // row has a source volume, sourceVol receives its name and the result is true;
            // otherwise sourceVol is left unchanged.
            FilerDataSet.SnapMirrorRow[] sm =(FilerDataSet.SnapMirrorRow[]) filerDS.SnapMirror.Select("DestVolumeID=" + volumeID);

            if (sm.Length > 0 && !sm[0].IsSrcVolumeIDNull())
            {
                sourceVol = GetVolumeNamebyID(sm[0].SrcVolumeID);
                return true;
            }

            return false;
        }

        public long GetiGroupIDbyName(long FilerID, string iGroupName)
        {
            // -1 unless exactly one igroup on the controller has this name.
            FilerDataSet.iGroupRow[] result = (FilerDataSet.iGroupRow[])filerDS.iGroup.Select("Name = '" + iGroupName +
                "' AND FilerID = " + FilerID);

            if (result.Length == 1)
            {
                return result[0].iGroupID;
            }
            return -1;
        }

        public long GetHostIDbyName(string Hostname)
        {
            long HostID = -1;
            // -1 unless exactly one host has this hostname.
            FilerDataSet.HostRow[] resRows = (FilerDataSet.HostRow[])filerDS.Host.Select("Hostname = '" + Hostname + "'");

            if (resRows.Length == 1)
            {
                HostID = resRows[0].HostID;
            }
            return HostID;
        }

        public long GetLUNIDbyPath(int FilerID, string LUNPath)
        {
            long lunid = -1;

            // The three-part pattern is tried first, because the two-part pattern also matches the
            // start of a three-part path. "/vol/data/q1/lun0" gives volume "data", qtree "q1" and
            // LUN "lun0". A path matching neither pattern returns -1.
            Regex rg = new Regex("/vol/([a-zA-Z0-9_]+)/([a-zA-Z0-9_\\.]+)");
            Regex rg2 = new Regex("/vol/([a-zA-Z0-9_]+)/([a-zA-Z0-9_\\.]+)/([a-zA-Z0-9_\\.]+)");

            string volname = null;
            string qtreename = null;
            string lunname = null;

            volname = null;
            qtreename = null;
            lunname = null;
            if (rg2.IsMatch(LUNPath))
            {
                volname = rg2.Match(LUNPath).Groups[1].ToString();
                qtreename = rg2.Match(LUNPath).Groups[2].ToString();
                lunname = rg2.Match(LUNPath).Groups[3].ToString();

                lunid = GetLUNIDbyName(FilerID, lunname, volname, qtreename);
            }
            else if (rg.IsMatch(LUNPath))
            {
                volname = rg.Match(LUNPath).Groups[1].ToString();
                lunname = rg.Match(LUNPath).Groups[2].ToString();
                lunid = GetLUNIDbyName(FilerID, lunname, volname);
            }

            return lunid;
        }

        public long GetLUNIDbyName(int Filerid, string LUNName, string VolumeName, string QtreeName = null)
        {
            long qtreeId = -1;
            // VolumeID is resolved before the name checks. With a null QtreeName no QtreeID
            // condition is added, so a LUN of that name in any qtree of the volume can match. -1
            // unless exactly one row matches.
            long VolumeID = GetVolumeIDbyName(Filerid, VolumeName);

            if (string.IsNullOrEmpty(LUNName))
            {
                return -1;
            }
            if (string.IsNullOrEmpty(VolumeName))
            {
                return -1;
            }
            if (QtreeName != null)
            {
                qtreeId = GetQtreeIDByName(Filerid, VolumeID, QtreeName);
            }

            FilerDataSet.LUNRow[] result = (FilerDataSet.LUNRow[])filerDS.LUN.Select("FilerID = " + Filerid +
                " AND VolumeID = " + VolumeID + " AND Name = '" + LUNName + "'" +
                (qtreeId < 0 ? "" : " AND QtreeID = " + qtreeId));

            if (result.Length == 1)
            {
                return result[0].LUNID;
            }
            return -1;
        }

        public long GetHBAIDbyName(string Hostname, string HBA_Name)
        {
            long HBA_ID = -1;
            FilerDataSet.HBARow[] resRows = null;
            // Resolves the host by name first, then needs exactly one HBA with this description on
            // it; otherwise -1.
            long HostID = GetHostIDbyName(Hostname);

            resRows = (FilerDataSet.HBARow[])filerDS.HBA.Select("HBADescription = '" +
                HBA_Name + "' AND HostID=" + HostID);

            if (resRows.Length == 1)
            {
                HBA_ID = resRows[0].HBA_ID;
            }
            return HBA_ID;
        }

        public object isPortused(int portid)
        {
            // Returns a boxed bool. An unknown port ID throws.
            FilerDataSet.FilerPortRow fdr = filerDS.FilerPort.FindByPortID(portid);
            if (fdr.Used == true)
                return true;

            return false;
        }

        public object getNextShelfNumber(int stackid, int maxShelfID)
        {
            FilerDataSet.DiskShelfRow[] resrow = null;
            // Returns the lowest free shelf ID from 1 to maxShelfID as a boxed int, or -1 when the
            // stack is full. Sorted IDs are compared with their positions: IDs 1, 2, 4 give 3, and
            // IDs 1, 2, 3 give 4.
            resrow = (FilerDataSet.DiskShelfRow[])filerDS.DiskShelf.Select("stackid=" + stackid, "ShelfID");
            if (resrow.Length == 0)
                return 1;
            else if (resrow.Length == maxShelfID)
                return -1;

            for (int i = 1; i <= maxShelfID; i++)
            {
                if (resrow.Length >= i && resrow[i - 1].ShelfID != i)
                {
                    return i;
                }
                else if (resrow.Length < i)
                    return i;
            }

            return -1;
        }

        public object isShelfStackEmpty(int stackid)
        {
            FilerDataSet.DiskShelfRow[] resrow = null;
            // Returns a boxed bool that is true when the stack has no shelves.
            resrow = (FilerDataSet.DiskShelfRow[])filerDS.DiskShelf.Select("stackid=" + stackid, "ShelfID");
            if (resrow.Length == 0)
                return true;
            else
                return false;
        }

        public bool ControllerHasRootVolume(int AggrID)
        {
            // Takes an aggregate ID but checks every flexvol on that aggregate's controller for a
            // "root" preset or the name "vol0". An unknown aggregate returns true.
            FilerDataSet.AggregateRow aggrRow = filerDS.Aggregate.FindByAggregateID(AggrID);
            if (aggrRow == null) return true;

            foreach (DataRow buf in filerDS.FlexVol.Select("FilerID = " + aggrRow.FilerID))
            {
                FilerDataSet.FlexVolRow volrow = (FilerDataSet.FlexVolRow)buf;
                if (volrow.VolumePreset == "root")
                    return true;
                else if (volrow.Name == "vol0")
                    return true;
            }

            return false;
        }

        public void setFilerPortStatus(int portid, bool isUsed)
        {
            FilerDataSet.FilerPortRow fdr = filerDS.FilerPort.FindByPortID(portid);
            // AcceptChanges marks the port unchanged right after the flag is set.
            fdr.Used = isUsed;
            fdr.AcceptChanges();
        }

        public long getClusterRAWSpace_GB(int clusterid)
        {
            long totalRAWSize = 0;
            // Adds the raw GB of every shelf in the cluster, plus the onboard disks recorded in
            // the FAS2000 columns when both are set and the count is positive. Each part is
            // helperGetDiskRAWSize_GB × disk count.
            FilerDataSet.StorageSystemRow ssr = filerDS.StorageSystem.FindByClusterID(clusterid);
            foreach (DataRow buf in filerDS.DiskShelf.Select("clusterid = " + clusterid))
            {
                FilerDataSet.DiskShelfRow shelf = (FilerDataSet.DiskShelfRow)buf;
                
                totalRAWSize += (CalculateRAWGBSize(shelf.Disks, shelf.DiskType, filerDS));
            }

            if (!ssr.IsFAS2000OnboardDiskTypeNull() && !ssr.IsFAS2000DiskCountNull() && Convert.ToInt32(ssr.FAS2000DiskCount) > 0 && !String.IsNullOrEmpty(ssr.FAS2000OnboardDiskType))
            {
                totalRAWSize += CalculateRAWGBSize(Convert.ToInt16(ssr.FAS2000DiskCount), ssr.FAS2000OnboardDiskType, filerDS);
            }

            return totalRAWSize;
        }

        public long CalculateRAWGBSize(int DiskCount, string DiskSize, FilerDataSet filerDS)
        {
            long diskRAWSize_GB = 0;
            
            //Get the RAW physical disk size
            diskRAWSize_GB = helperGetDiskRAWSize_GB(DiskSize, filerDS);
            
            //Calculate the total
            return (diskRAWSize_GB * DiskCount);
        }

        public string getClusterRAWSpaceInFormattedStr_TB(int clusterid)
        {
            // 2048 GB gives "2 TB" and 1536 GB gives "1.5 TB".
            long rawSpace_GB = getClusterRAWSpace_GB(clusterid);
            return string.Format("{0:#.###} TB", ConvertSize(rawSpace_GB, "GB", "TB"));
        }

        public bool isShelfFirstInStack(int ShelfID)
        {
            FilerDataSet.DiskShelfRow dsr;
            // True when no shelf in the same stack has a lower ShelfID. An unknown shelf ID
            // throws.
            dsr = filerDS.DiskShelf.FindByDiskShelfID(ShelfID);

            long MinShelfID = 98;

            foreach (DataRow Row in filerDS.DiskShelf.Select("StackID = " + dsr.StackID))
            {
                FilerDataSet.DiskShelfRow drow = (FilerDataSet.DiskShelfRow)Row;
                if (drow.ShelfID < MinShelfID)
                    MinShelfID = drow.ShelfID;
            }

            if (dsr.ShelfID <= MinShelfID)
                return true;
            else
                return false;
        }

        public bool isShelfLastInStack(int ShelfID)
        {
            long MaxShelfID = 0;
            FilerDataSet.DiskShelfRow dsr;
            // True when no shelf in the same stack has a higher ShelfID. An unknown shelf ID
            // throws.
            dsr = filerDS.DiskShelf.FindByDiskShelfID(ShelfID);

            foreach (DataRow buf in filerDS.DiskShelf.Select("StackID = " + dsr.StackID))
            {
                FilerDataSet.DiskShelfRow drow = (FilerDataSet.DiskShelfRow)buf;
                if (drow.ShelfID > MaxShelfID)
                    MaxShelfID = drow.ShelfID;
            }

            if (dsr.ShelfID >= MaxShelfID)
                return true;
            else
                return false;
        }

        public void unMapShelfStack(int stackid, bool outPortOnly = false)
        {
            FilerDataSet.ShelfStackRow stRow;
            bool isMCBbr = false;

            // Unwires the stack's controller ports. Each wired port (ID ≥ 0) is set to -1, and its
            // Used flag is cleared unless the system is a fabric MetroCluster. With outPortOnly
            // only the Out ports are cleared, keeping the In ports and their controller IDs. The
            // method ends by accepting all changes in ShelfStack.
            stRow = filerDS.ShelfStack.FindByStackID(stackid);
            if (stRow == null)
            {
                return;
            }

            if (stRow.StorageSystemRow.IsFabricMetroClusterNull() == false && stRow.StorageSystemRow.FabricMetroCluster == true)
            {
                isMCBbr = true;
            }

            if (stRow != null)
            {
                if (!outPortOnly)
                {
                    if (stRow.InAFilerPortID >= 0)
                    {
                        if (!isMCBbr)
                        {
                            setFilerPortStatus(stRow.InAFilerPortID, false);
                        }
                        stRow.InAFilerPortID = -1;
                        stRow.InAFilerID = -1;
                    }
                    if (stRow.InBFilerPortID >= 0)
                    {
                        if (!isMCBbr)
                        {
                            setFilerPortStatus(stRow.InBFilerPortID, false);
                        }
                        stRow.InBFilerPortID = -1;
                        stRow.InBFilerID = -1;
                    }
                }

                if (stRow.OutAFilerPortID >= 0)
                {
                    if (!isMCBbr)
                    {
                        setFilerPortStatus(stRow.OutAFilerPortID, false);
                    }
                    stRow.OutAFilerPortID = -1;
                }

                if (stRow.OutBFilerPortID >= 0)
                {
                    if (!isMCBbr)
                    {
                        setFilerPortStatus(stRow.OutBFilerPortID, false);
                    }
                    stRow.OutBFilerPortID = -1;
                }
            }
            filerDS.ShelfStack.AcceptChanges();
        }

        public string GetSnapDriveVersionByHost(string hostname)
        {
            FilerDataSet.HostRow hostRow = null;
            string returnValue = null;
            // Only hosts whose OS contains "Windows" get a version. A null SnapDrive value falls
            // back to SNAPDRIVE_VERSION5, and every other host gets null.
            hostRow = GetHostRowByHostname(hostname);
            if (hostRow != null && !hostRow.IsOSNull() && hostRow.OS.Contains("Windows"))
            {
                if (hostRow.IsSnapDriveNull())
                {
                    returnValue = SNAPDRIVE_VERSION5;
                }
                else
                {
                    returnValue = hostRow.SnapDrive;
                }
            }
            return returnValue;
        }

        public void ClearFCSwitchPortConnection(int portid)
        {
            // Frees the port by setting the connection ID to -1 and the type to 999
            // (NodeType.Other). MakeSwitchPortConnection writes -1 as the type instead, so freed
            // ports can carry either value.
            FilerDataSet.FCSwitchPortRow fpdr = filerDS.FCSwitchPort.FindByPortID(portid);
            if (fpdr.ConnectedItemType == (int)NodeType.SwitchPort)
            {
                FilerDataSet.FCSwitchPortRow switchRow = filerDS.FCSwitchPort.FindByPortID(fpdr.ConnectedItemID);
                if (switchRow != null)
                {
                    switchRow.BeginEdit();
                    switchRow.ConnectedItemID = -1;
                    switchRow.ConnectedItemType = 999;
                    switchRow.EndEdit();
                    switchRow.AcceptChanges();
                }
            }
            fpdr.BeginEdit();
            fpdr.ConnectedItemID = -1;
            fpdr.ConnectedItemType = 999;
            fpdr.EndEdit();
            fpdr.AcceptChanges();
        }

        public void CloneStorageContainer(DataRow srow, int ntype, int pid)
        {
            // Copies an aggregate, flexvol, qtree or LUN under parent pid, then recurses to copy
            // its children under the new copy. ntype tells createUniqueContainerName what kind pid
            // is, and for LUNs also whether pid is a volume or a qtree. Each level puts the parent
            // keys into paramdict, and cloneStorageContainerRow writes them over the copied
            // values. ExistingObject is always set false on the copy.
            Stopwatch cloneTime = new Stopwatch();

            cloneTime.Start();

            object newname = createUniqueContainerName(srow, ntype, pid);
            Dictionary<string, object> paramdict = new Dictionary<string, object>();
            DataRow[] rservars = null;
            DataRow rserarg = null;

            paramdict.Add("ExistingObject", false);

            DataTable sourceTable = srow.Table;
            if (sourceTable.TableName == filerDS.Aggregate.TableName)
            {
                paramdict.Add("filerid", pid);
                FilerDataSet.AggregateRow nrow = (FilerDataSet.AggregateRow)cloneStorageContainerRow(srow, (string)newname, paramdict);
                // The child rows are fetched as an array before any copy is added, so copies made
                // in this loop are not cloned again.
                rservars = srow.GetChildRows("FK_Aggregate_Flexvol");
                foreach(DataRow childRow in rservars)
                {
                    rserarg = childRow;
                    CloneStorageContainer(rserarg, (int)NodeType.Aggregate, nrow.AggregateID);
                }
            }
            else if (sourceTable.TableName == filerDS.FlexVol.TableName)
            {
                paramdict.Add("aggregateid", pid);
                long fcontrollerid = filerDS.Aggregate.FindByAggregateID(pid).FilerID;
                FilerDataSet.FlexVolRow fvr;
                paramdict.Add("filerid", fcontrollerid);
                // The cloned volume goes into vfiler0 of the target controller, not into the
                // source volume's vFiler.
                paramdict.Add("vfilerID", GetVfiler0ID((int)fcontrollerid));
                fvr = (FilerDataSet.FlexVolRow)cloneStorageContainerRow(srow, (string)newname, paramdict);
                rservars = srow.GetChildRows("FK_Flexvol_Qtree");
                foreach(DataRow childRow in rservars)
                {
                    rserarg = childRow;
                    CloneStorageContainer(rserarg, (int)NodeType.FlexVolume, fvr.FlexVolID);
                }
                rservars = srow.GetChildRows("FK_Flexvol_LUN");
                foreach(DataRow childRow in rservars)
                {
                    rserarg = childRow;
                    //LUNs inside a qtree are cloned with their qtree
                    if (Convert.ToInt16(rserarg["QtreeID"]) == -1)
                    {
                        CloneStorageContainer(rserarg, (int)NodeType.FlexVolume, fvr.FlexVolID);
                    }
                }
            }
            else if (sourceTable.TableName == filerDS.Qtree.TableName)
            {
                paramdict.Add("volumeid", pid);
                paramdict.Add("filerid", filerDS.FlexVol.FindByFlexVolID(pid).FilerID);
                FilerDataSet.QtreeRow qr = (FilerDataSet.QtreeRow)cloneStorageContainerRow(srow, (string)newname, paramdict);
                rservars = srow.GetChildRows("FK_Qtree_LUN");
                foreach(DataRow childRow in rservars)
                {
                    rserarg = childRow;
                    CloneStorageContainer(rserarg, (int)NodeType.Qtree, qr.QtreeID);
                }
            }
            else if (sourceTable.TableName == filerDS.LUN.TableName)
            {
                FilerDataSet.iGroupRow[] resia = null;
                long tfilerid = -1;
                // ntype decides where the LUN goes. FlexVolume puts it directly in the volume with
                // qtreeid -1; Qtree puts it in that qtree and the qtree's volume.
                if (ntype == (int)NodeType.FlexVolume)
                {
                    tfilerid = filerDS.FlexVol.FindByFlexVolID(pid).FilerID;
                    paramdict.Add("filerid", tfilerid);
                    paramdict.Add("volumeid", pid);
                    paramdict.Add("qtreeid", -1);
                }
                else if (ntype == (int)NodeType.Qtree)
                {
                    tfilerid = filerDS.Qtree.FindByQtreeID(pid).FilerID;
                    paramdict.Add("filerid", tfilerid);
                    paramdict.Add("qtreeid", pid);
                    paramdict.Add("volumeid", filerDS.Qtree.FindByQtreeID(pid).VolumeID);
                }
                // For igroup-preset LUNs, MappedTo is blanked when no igroup with that name exists
                // on the target controller.
                if (srow.Table.Columns.Contains("PresetValue") && srow["PresetValue"].ToString() == LUN_Preset_iGroup)
                {
                    resia = (FilerDataSet.iGroupRow[])filerDS.iGroup.Select("Name='" + srow["MappedTo"] +
                        "' And FilerId=" + tfilerid);
                    if (resia.Length == 0)
                        paramdict.Add("MappedTo", "");
                }
                cloneStorageContainerRow(srow, (string)newname, paramdict);
            }
            cloneTime.Stop();
        }

        private object createUniqueContainerName(DataRow srow, int pntype, int parentid)
        {
            string srcname = null;
            string newname = null;
            string nodename = null;
            string selstring = null;

            // Chooses a name not yet used under the target parent. A single trailing digit is
            // treated as a counter. When the source already sits under the same parent, the
            // counter goes up once, then keeps going up while the name is taken. "vol1" gives
            // "vol2", or "vol3" if "vol2" exists; "data" gives "data1"; "vol9" gives "vol10".
            srcname = (srow["name"]).ToString();
            srcname.Substring(srcname.Length - 1);
            int tnnumber = 0;
            int strlenbefnum = srcname.Length;
            int numtemp = 0;

            if ((Int32.TryParse(srcname.Substring(strlenbefnum - 1), out numtemp)))
            {
                strlenbefnum -= 1;
                tnnumber = Convert.ToInt16(srcname.Substring(strlenbefnum));
            }
            newname = srcname;

            //if a trailing number, chop it, and we'll do the incrementing.
            switch ((NodeType)pntype)
            {
                // The parent-key column used for the name search depends on the parent type.
                // Volumes are unique per controller, so an aggregate ID is turned into its
                // FilerID. Qtrees and LUNs are unique per volume, so a qtree ID is turned into its
                // VolumeID. Unknown types return null, which the caller passes on as a null name.
                case NodeType.Controller:
                    nodename = "FilerID";
                    break;
                case NodeType.Aggregate:
                    nodename = "FilerID";
                    parentid = filerDS.Aggregate.FindByAggregateID(parentid).FilerID;
                    break;
                case NodeType.FlexVolume:
                    nodename = "VolumeID";
                    break;
                case NodeType.Qtree:
                    nodename = "VolumeID";
                    parentid = filerDS.Qtree.FindByQtreeID(parentid).VolumeID;
                    break;
                default://Unknown parent type
                    return null;
            }

            //If the clone is created under the same parent, 
            // increment the name. If the number goes from single to double digit, also cuts
            // off the old name.

            if (((Convert.ToInt16(srow[nodename]) == parentid)))
            {
                // When the counter is 9, 99 or 999 and the character before it is also a digit,
                // the counter is widened one digit to the left before adding one. So "a19" becomes
                // "a20" rather than "a110".
                if (((tnnumber == 9 | tnnumber == 99 | tnnumber == 999))
                    & (Int32.TryParse(newname.Substring(strlenbefnum - 1), out numtemp)))
                {
                    strlenbefnum--;
                    tnnumber = Convert.ToInt16(newname.Substring(strlenbefnum));
                }
                tnnumber++;
                newname = System.Convert.ToString(newname.Substring(0, strlenbefnum) + tnnumber);
            }

            // Same-named rows are searched in the source row's own table under the target parent
            // key.
            selstring = nodename + "=" + parentid + " And name='" + newname + "'";
            //the selstring will check to see if the object name already exists at the parent level. 
            
            while (srow.Table.Select(selstring).Length > 0)
            {
                if ((((tnnumber == 9 | tnnumber == 99 | tnnumber == 999))
                    & (Int32.TryParse(newname.Substring(strlenbefnum - 1), out numtemp))))
                {
                    strlenbefnum--;
                    tnnumber = Convert.ToInt16(newname.Substring(strlenbefnum));
                }
                tnnumber++;
                newname = System.Convert.ToString(newname.Substring(0, strlenbefnum) + tnnumber);
                selstring = nodename + "=" + parentid + " And name='" + newname + "'";
            }
            return newname;
        }

        //Copies a storage container row under a new name, overriding the columns given in the dictionary.
        private DataRow cloneStorageContainerRow(DataRow srow, string newName, Dictionary<string,Object> pdict)
        {
            DataRow newSr = null;
            object[] newarr = null;
            string dictkey = null;
            DataTable srctab = srow.Table;

            // The source values are copied and index 0 is set to null. Callers read the new row's
            // ID (AggregateID, FlexVolID, QtreeID) right after the add, so the first column is
            // expected to be the key the table fills in.
            newarr = srow.ItemArray;
            newarr[0] = null;

            // Any exception inside is swallowed, and the method returns whatever newSr held at
            // that point, which is null if the add did not happen.
            try
            {
                if (srctab.TableName == filerDS.Aggregate.TableName)
                {
                    newarr[filerDS.Aggregate.Columns["Name"].Ordinal] = newName;
                    foreach (string ijkl in pdict.Keys)
                    {
                        dictkey = ijkl;
                        // Dictionary keys must be column names of the table. An unknown key gives
                        // a null column, and the exception that follows ends the copy through the
                        // catch below.
                        newarr[filerDS.Aggregate.Columns[dictkey].Ordinal] = pdict[dictkey];
                    }
                    newSr = filerDS.Aggregate.Rows.Add(newarr);
                    newSr.AcceptChanges();

                    FilerDataSet.AggregateRow lastanrow = (FilerDataSet.AggregateRow)srow;
                    FilerDataSet.AggregateRow newar = (FilerDataSet.AggregateRow)newSr;

                    FilerDataSet.RaidGroupRow nrgr = null;

                    // When the aggregate moves to a controller in another storage system, its disk
                    // models must have a DiskAllocation row on that controller. If one is missing,
                    // a message is shown, DiskType is cleared, AdvRGLayout is turned off, and raid
                    // groups are not copied.
                    if (lastanrow.FilerRow.ClusterID != newar.FilerRow.ClusterID)
                    {
                        if (newar.AdvRGLayout == false)
                        {
                            if (filerDS.DiskAllocation.Select("Filerid=" + newar.FilerID + " and diskType='" + newar.DiskType + "'").Length
                            == 0)
                            {
                                string arg = newar.DiskType + " is not installed in " + newar.FilerRow.Hostname +
                                    ". DiskType information is not copied with " + newName;
                                MessageBox.Show(arg);
                                newar.DiskType = "";
                                newar.AcceptChanges();
                                newSr = newar;
                                return newSr;
                            }
                        }
                        else
                        {
                            foreach (FilerDataSet.RaidGroupRow trgr in lastanrow.GetRaidGroupRows())
                            {
                                foreach (FilerDataSet.RaidGroupDisksRow drur in trgr.GetRaidGroupDisksRows())
                                {
                                    if (filerDS.DiskAllocation.Select("Filerid=" + newar.FilerID + " and diskType='" + drur.DiskSize + "'").Length
                                        == 0)
                                    {
                                        string arg = drur.DiskSize + " is not installed in " + newar.FilerRow.Hostname +
                                            ". DiskType information is not copied with " + newName;
                                        MessageBox.Show(arg);
                                        newar.DiskType = "";
                                        newar.AdvRGLayout = false;
                                        newar.AcceptChanges();
                                        newSr = newar;
                                        return newSr;
                                    }
                                }
                            }
                        }
                    }
                    
                    // Raid groups and their disk rows are copied with column 1 pointed at the new
                    // parent. Column 1 must therefore hold the parent ID in both RaidGroup and
                    // RaidGroupDisks.
                    foreach (FilerDataSet.RaidGroupRow aggrr in lastanrow.GetRaidGroupRows())
                    {
                        newarr = aggrr.ItemArray;
                        newarr[0] = null;
                        newarr[1] = newar.AggregateID;
                        nrgr = (FilerDataSet.RaidGroupRow)filerDS.RaidGroup.Rows.Add(newarr);
                        foreach (FilerDataSet.RaidGroupDisksRow diskr in aggrr.GetRaidGroupDisksRows())
                        {
                            newarr = diskr.ItemArray;
                            newarr[0] = null;
                            newarr[1] = nrgr.RAIDGroupID;
                            filerDS.RaidGroupDisks.Rows.Add(newarr);
                        }
                    }

                }
                else if (srctab.TableName == filerDS.FlexVol.TableName)
                {
                    newarr[filerDS.FlexVol.Columns["Name"].Ordinal] = newName;
                    foreach (string ijkl in pdict.Keys)
                    {
                        dictkey = ijkl;
                        newarr[filerDS.FlexVol.Columns[dictkey].Ordinal] = pdict[dictkey];
                    }
                    newSr = filerDS.FlexVol.Rows.Add(newarr);
                    newSr.AcceptChanges();
                }
                else if (srctab.TableName == filerDS.Qtree.TableName)
                {
                    newarr[filerDS.Qtree.Columns["Name"].Ordinal] = newName;
                    foreach (string ijkl in pdict.Keys)
                    {
                        dictkey = ijkl;
                        newarr[filerDS.Qtree.Columns[dictkey].Ordinal] = pdict[dictkey];
                    }
                    newSr = filerDS.Qtree.Rows.Add(newarr);
                    newSr.AcceptChanges();
                }
                else if (srctab.TableName == filerDS.LUN.TableName)
                {
                    newarr[filerDS.LUN.Columns["Name"].Ordinal] = newName;
                    foreach (string ijkl in pdict.Keys)
                    {
                        dictkey = ijkl;
                        newarr[filerDS.LUN.Columns[dictkey].Ordinal] = pdict[dictkey];
                    }
                    newSr = filerDS.LUN.Rows.Add(newarr);
                    newSr.AcceptChanges();
                }
            }
            catch (Exception)
            {
            }
            return newSr;
        }

        public int getNumberOfdisksInRaidGroup(int rgid)
        {
            FilerDataSet.RaidGroupRow rr = filerDS.RaidGroup.FindByRAIDGroupID(rgid);
            // An unknown raid group ID passes null to the row overload, which throws.
            return getNumberOfdisksInRaidGroup(rr);
        }

        public int getNumberOfdisksInRaidGroup(FilerDataSet.RaidGroupRow rr)
        {
            // Sums disks of every model in the group, doubled when the aggregate is SyncMirrored.
            int diskcount = 0;
            int sizeMultip = 1;
            if (rr.AggregateRow.SyncMirrored == true)
                sizeMultip = 2;
            foreach (FilerDataSet.RaidGroupDisksRow drri in rr.GetRaidGroupDisksRows())
            {
                diskcount += (drri.Disks * sizeMultip);
            }
            return diskcount;
        }

        public int getNumberOfdisksInAggregate(int aggrid, bool excludeExistingObject = false)
        {
            // excludeExistingObject skips raid groups flagged ExistingObject, so only new ones are
            // counted.
            FilerDataSet.AggregateRow aggRow = filerDS.Aggregate.FindByAggregateID(aggrid);
            int diskcount = 0;
            foreach (FilerDataSet.RaidGroupRow rgr in aggRow.GetRaidGroupRows())
            {
                if(!excludeExistingObject || rgr.ExistingObject == false)
                    diskcount += getNumberOfdisksInRaidGroup(rgr);
            }
            return diskcount;
        }

        public void MakeVfiler0(FilerDataSet.FilerRow fdr)
        {
            FilerDataSet.MultiStoreRow resrow = null;
            FilerDataSet.MultiStoreDataTable mstable = null;

            // Creates vfiler0 at most once per controller. Call MakeDefaultIPSpace first, because
            // IPSpaceID comes from GetDefaultIPSpaceID, which shows a message and gives 0 when the
            // default ipspace is missing.
            if (filerDS.MultiStore.Select("FilerID = " + fdr.FilerID + " AND Name = 'vfiler0'").Length > 0)
            {
                return;
            }

            mstable = filerDS.MultiStore;
            resrow = mstable.NewMultiStoreRow();

            resrow.FilerID = fdr.FilerID;
            resrow.Name = "vfiler0";
            resrow.IPSpaceID = GetDefaultIPSpaceID(fdr.FilerID);

            mstable.AddMultiStoreRow(resrow);
        }

        public FilerDataSet.IPSpaceRow MakeDefaultIPSpace(FilerDataSet.FilerRow fdr)
        {
            FilerDataSet.IPSpaceRow resrow = null;
            // Find-or-create: returns the existing "default-ipspace" row of the controller, or
            // adds a new one without accepting it.
            FilerDataSet.IPSpaceRow[] ipsrPows = (FilerDataSet.IPSpaceRow[])filerDS.IPSpace.Select("Name = 'default-ipspace' AND FilerID = " + fdr.FilerID);

            if (ipsrPows.Length == 0)
            {
                resrow = filerDS.IPSpace.NewIPSpaceRow();
                resrow.FilerID = fdr.FilerID;
                resrow.Name = "default-ipspace";
                filerDS.IPSpace.AddIPSpaceRow(resrow);
            }
            else
            {
                resrow = ipsrPows[0];
            }
            return resrow;
        }

        public void UpdateSnapMirrorDestQtreeName(int SnapMirrorId, string NewName)
        {
            // Changes only the DestQtree text on the SnapMirror record; the Qtree row itself is
            // not touched here.
            FilerDataSet.SnapMirrorRow sr = filerDS.SnapMirror.FindBySnapMirrorID(SnapMirrorId);
            sr.BeginEdit();
            sr.DestQtree = NewName;
            sr.EndEdit();
            sr.AcceptChanges();
        }

        public void UpdateSnapVaultDestQtreeName(int SnapVaultId, string NewName)
        {
            // Changes only the DestQtree text on the SnapVault record, then accepts it; an unknown
            // ID throws.
            FilerDataSet.SnapVaultRow sr = filerDS.SnapVault.FindBySnapVaultID(SnapVaultId);
            sr.BeginEdit();
            sr.DestQtree = NewName;
            sr.EndEdit();
            sr.AcceptChanges();
        }

        public int GetMaxShelfIdInDS4243(int ClusterId)
        {

            int shelfId = 0;

            FilerDataSet.ShelfStackRow ssr = null;
            // Highest ShelfID across all DS4243 stacks of the cluster, or 0 when there are none.
            foreach (DataRow buf in filerDS.ShelfStack.Select("ClusterId = " + ClusterId + " And StackType = 'DS4243'"))
            {
                ssr = (FilerDataSet.ShelfStackRow)buf;
                foreach (FilerDataSet.DiskShelfRow dsr in ssr.GetDiskShelfRows())
                {
                    if (dsr.ShelfID > shelfId)
                    {
                        shelfId = dsr.ShelfID;
                    }
                }
            }
            return shelfId;
        }

        public FilerDataSet.SnapMirrorRow CreateVSM(FilerDataSet.FlexVolRow sourceVol, FilerDataSet.FlexVolRow destVol)
        {
            // Adds a volume SnapMirror from sourceVol to destVol, or returns null without changes
            // when destVol holds LUNs. If the destination is smaller, a message is shown and
            // destVol takes Size and Unit from the row reached through FK_FlexVol_SnapMirror, with
            // no space guarantee.
            if (destVol.GetLUNRows().Length > 0)
            {
                return null;
            }

            FilerDataSet.SnapMirrorRow Vsm = filerDS.SnapMirror.NewSnapMirrorRow();
            Vsm.SrcFilerID = sourceVol.FilerID;
            Vsm.SrcVolumeID = sourceVol.FlexVolID;
            Vsm.SrcQtreeID = -1;
            Vsm.DestFilerID = destVol.FilerID;
            Vsm.DestVolumeID = destVol.FlexVolID;
            Vsm.DestQtree = "";
            Vsm.Sync = false;
            filerDS.SnapMirror.AddSnapMirrorRow(Vsm);

            // Despite their names, srcsize_MB holds the destination size and destsize_MB the
            // source size, so the test reads "destination smaller than source". A 50 GB
            // destination and a 100 GB source give 51200 < 102400.
            long srcsize_MB = System.Convert.ToInt64(ConvertSize(destVol.Size, destVol.Unit, "MB"));
            long destsize_MB = System.Convert.ToInt64(ConvertSize(sourceVol.Size, sourceVol.Unit, "MB"));
            //The destination volume must not be smaller than the source volume.
            if (srcsize_MB < destsize_MB)
            {
                MessageBox.Show("Volume " + destVol.Name + " size is less than source volume. Volume size is created. ");
                destVol.BeginEdit();
                destVol.Size = Convert.ToInt64(Vsm.FlexVolRowByFK_FlexVol_SnapMirror.Size);
                destVol.Unit = Convert.ToString(Vsm.FlexVolRowByFK_FlexVol_SnapMirror.Unit);
                destVol.Guarantee = VolSpaceGuarantee_None;
                destVol.EndEdit();
            }

            return (FilerDataSet.SnapMirrorRow)Vsm;
        }

        public FilerDataSet.SnapMirrorRow CreateQSM(FilerDataSet.FlexVolRow sourceVol, int sourceQtreeID,
            FilerDataSet.FlexVolRow destVol, string destQtreeName)
        {
            // Creates the destination qtree and a qtree SnapMirror to it, then links the qtree
            // back through SnapMirrorId. The link reads SnapMirrorID after the row is added to its
            // table. AcceptChanges commits the whole Qtree table.
            FilerDataSet.QtreeRow destQtreeRow = filerDS.Qtree.NewQtreeRow();
            destQtreeRow.Name = destQtreeName;
            destQtreeRow.FilerID = destVol.FilerID;
            destQtreeRow.VolumeID = destVol.FlexVolID;
            filerDS.Qtree.AddQtreeRow(destQtreeRow);

            FilerDataSet.SnapMirrorRow Qsm = filerDS.SnapMirror.NewSnapMirrorRow();
            Qsm.SrcFilerID = sourceVol.FilerID;
            Qsm.SrcVolumeID = sourceVol.FlexVolID;
            Qsm.SrcQtreeID = sourceQtreeID;
            Qsm.DestFilerID = destVol.FilerID;
            Qsm.DestVolumeID = destVol.FlexVolID;
            Qsm.DestQtree = destQtreeName;
            Qsm.Sync = false;
            filerDS.SnapMirror.AddSnapMirrorRow(Qsm);
            destQtreeRow.SnapMirrorId = Qsm.SnapMirrorID;

            filerDS.Qtree.AcceptChanges();
            return (FilerDataSet.SnapMirrorRow)Qsm;
        }

        public FilerDataSet.MultiStoreRow CreateDRVfiler(FilerDataSet.MultiStoreRow drSourceVfiler, int destfilerID,
            FilerDataSet.MultiStoreRow DRvfiler, string Name)
        {
            // Creates or updates the DR vFiler for drSourceVfiler on controller destfilerID. It
            // copies the protocol flags, sets DRvFiler, clears the IP address and uses the
            // controller's default ipspace. Volume mirrors are set up only when the DR vFiler is
            // new or was linked to a different source before, so saving the same pair again does
            // not rebuild them.
            bool newVfiler = false, aggregateChanged = false;
            long iPreviousSourceVFilerId;

            if(DRvfiler == null)
            {
                DRvfiler = filerDS.MultiStore.NewMultiStoreRow();
                newVfiler = true;
                iPreviousSourceVFilerId = -1;
            }else
            {
                DRvfiler.BeginEdit();
                newVfiler = false;
                iPreviousSourceVFilerId = DRvfiler.SourceVFilerID;
            }
            
            DRvfiler.Name = Name;
            DRvfiler.FilerID = destfilerID;
            // Needs a default-ipspace on the destination controller; otherwise GetDefaultIPSpaceID
            // shows a message and 0 is stored.
            DRvfiler.IPSpaceID = GetDefaultIPSpaceID(DRvfiler.FilerID);
            DRvfiler.IPAddress = "";

            DRvfiler.protoRSH = drSourceVfiler.protoRSH;
            DRvfiler.protoCIFS = drSourceVfiler.protoCIFS;
            DRvfiler.protoiSCSI = drSourceVfiler.protoiSCSI;
            DRvfiler.protoHTTP = drSourceVfiler.protoHTTP;
            DRvfiler.protoNFS = drSourceVfiler.protoNFS;
            DRvfiler.protoFTP = drSourceVfiler.protoFTP;
			DRvfiler.DRvFiler = true;
            DRvfiler.SourceVFilerID = drSourceVfiler.vFilerID;

            if (newVfiler == true)
            {
				filerDS.MultiStore.AddMultiStoreRow(DRvfiler);
			}
            else
            {
				DRvfiler.EndEdit();				
			}

            //check which aggregate is used. Even the same vfiler might have flex volumes from different aggregate
            if (iPreviousSourceVFilerId != drSourceVfiler.vFilerID)
            {
                foreach(FilerDataSet.FlexVolRow flv in drSourceVfiler.GetFlexVolRows())
                {
                    ConfigDRVfilerSnapMirror(flv, DRvfiler);
                }
            }

            return (FilerDataSet.MultiStoreRow)DRvfiler;
        }

        public void ConfigDRVfilerSnapMirror(FilerDataSet.FlexVolRow srcVolume, FilerDataSet.MultiStoreRow DRVfiler)
        {
            FilerDataSet.FlexVolRow[] fvr = null;
            FilerDataSet.FilerRow filerRow = DRVfiler.FilerRow;
            // Finds or creates the DR copy of srcVolume on the DR vFiler's controller, matched by
            // volume name. An existing copy is moved into the DR vFiler, loses mirrors from other
            // sources, and gets a new one if none is left. A missing copy is cloned into the
            // controller's first aggregate under the same name and then mirrored. With no
            // aggregate on that controller, nothing is created.
            FilerDataSet.AggregateRow[] aggr = filerRow.GetAggregateRows();
            FilerDataSet.AggregateRow aggrRow = null;

            if (filerRow.GetAggregateRows().Length > 0)
            {
                aggrRow = aggr[0];
            }

            fvr = (FilerDataSet.FlexVolRow[])filerDS.FlexVol.Select("filerid=" + filerRow.FilerID + " And name ='" + srcVolume.Name + "'");
            if(fvr.Length == 1)
            {   //destination volume already exists: remove snapmirror relations from other source volumes
                //and configure it with a new snapmirror if none is left
				
                fvr[0].vFilerID = DRVfiler.vFilerID;
                foreach (FilerDataSet.SnapMirrorRow snmrow in fvr[0].GetSnapMirrorRowsByFK_FlexVol_SnapMirror1())
                {
                    // A mirror that already comes from this same source volume is kept, so the
                    // check below adds no duplicate.
                    if(snmrow.SrcVolumeID != srcVolume.FlexVolID)
                        snmrow.Delete();
                }

                if (fvr[0].GetSnapMirrorRowsByFK_FlexVol_SnapMirror1().Length == 0)
                {
                    CreateVSM(srcVolume, fvr[0]);
                }
            }else if(fvr.Length == 0)
            {   //no earlier configration is found and hence Destination volume is not yet created
                //Destination is created in the first aggregate of the controller as a copy of the source volume
                if (aggrRow == null)
                    return;

               
                Dictionary<string, object> paramdict = new Dictionary<string, object>();
                paramdict.Add("filerid", DRVfiler.FilerID);
                paramdict.Add("vfilerID", DRVfiler.vFilerID);
                paramdict.Add("AggregateID", aggrRow.AggregateID);
                // The key "AggregateID" differs in case from CloneStorageContainer's
                // "aggregateid". Both resolve because DataColumnCollection falls back to a
                // case-insensitive match.
                DataRow tdrow = cloneStorageContainerRow(srcVolume, srcVolume.Name, paramdict);
                
                CreateVSM(srcVolume, (FilerDataSet.FlexVolRow)tdrow);
            }
        }

        //Compares two ONTAP version strings part by part.
        //Returns true if strOntapversion is newer than compareOntapVersion, or equal when includeCompareOntapVersion is set.
        public bool isValidONTAPVersion(string strOntapversion, string compareOntapVersion, bool includeCompareOntapVersion = true) 
        {
            // Compares part by part. "8.1.1" against "8.2": 8 equals 8, then 1 < 2 returns false.
            // "8.2.1" against "8.2" returns true at the third part because the compared version
            // has no more parts.
            string[] splitValsStrOntapversion = strOntapversion.Split(new string[]{ "."},StringSplitOptions.RemoveEmptyEntries);
            string[] splitValsCompareOntapVersion = compareOntapVersion.Split(new string[] { "." }, StringSplitOptions.RemoveEmptyEntries);
            string tempOntapver = null;
            string tempStrOnTap = null;
            int t1 = 0;
            int t2 = 0;
            int intTemp;

            for (int i = 0; i <= splitValsStrOntapversion .Length - 1 ; i++)
            {
                //if the compared version has no more parts, this version is newer
                if(splitValsCompareOntapVersion.Length < i + 1)
                    return true;

                if (!string.IsNullOrEmpty(splitValsStrOntapversion[i]))
                {
                    tempOntapver = splitValsStrOntapversion[i]; 
                    tempStrOnTap = splitValsCompareOntapVersion[i];

                    // Non-digits become 0 rather than being dropped: "7G" becomes "70" and "1RC2"
                    // becomes "1002".
                    if (!Int32.TryParse(tempOntapver, out intTemp))
                    {
                        // Replace any character except numbers with a zero.
                        tempOntapver = System.Text.RegularExpressions.Regex.Replace(tempOntapver, @"\D", "0");
                    }

                    if (!Int32.TryParse(tempStrOnTap, out intTemp))
                    {
                        // Replace any character except numbers with a zero.
                        tempStrOnTap = System.Text.RegularExpressions.Regex.Replace(tempStrOnTap, @"\D", "0");
                    }

                    // Convert.ToInt32 throws when a part is too large for an int.
                    t1 = System.Convert.ToInt32(tempOntapver);
                    t2 = System.Convert.ToInt32(tempStrOnTap);

                    if (t1 != t2)
                    {
                        if (t1 > t2)
                            //* return if number is greater than compare number otherwise
                            // 8.1.1 will return true for 8.2.0 even though it's smaller.
                            return true;

                        return false;
                    }
                }
            }

            //If the compared version has more parts, it is newer.
            if (splitValsCompareOntapVersion.Length > splitValsStrOntapversion.Length)
                return false;

            //Equal versions are only accepted when includeCompareOntapVersion is set.
            if(includeCompareOntapVersion == true)  
                return true;

            return false;
        }
    }
}
#endregion
