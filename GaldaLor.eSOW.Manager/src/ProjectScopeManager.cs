/*
 * Holds a project's scope in typed tables of tasks, subtasks and deliverables, and keeps a cached
 * resource-type table that is loaded on first use. The two ManageScope*Grid methods take a
 * component id and an item source, find the matching rows in the manager's WBS dataset or ad-hoc
 * library, and load those rows into or remove them from the scope tables. Each side's helper then
 * calls the other side once, and the caller string stops the chain after one round trip. The Add
 * and Remove overloads store the table they are given in SelectedSubTask or SelectedDeliverable,
 * and the ResetRowIndex helpers read that table afterwards, so the table must be set before those
 * helpers run. Ad-hoc items are saved by reading a local XML file into a new table, merging the
 * row and writing the whole file back.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data;
using System.IO;
using GaldaLor.eSOW.DataAccessComponent;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library;
using Enumerations = GaldaLor.eSOW.Library.Enumerations;
using System.Xml;
using System.Collections;
using System.Security;

namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// One instance holds one project's scope state, and its public table fields are handed
    /// directly to callers, who share and change them.
    /// </summary>
    public class ProjectScopeManager
    {
        #region Private Data Members
        /// <summary>
        /// Gives access to Wbs_Manager and User_Data_Manager, which own the WBS dataset and the
        /// ad-hoc library. Only the one-argument constructor sets it, so every method that goes
        /// through it needs an instance built that way.
        /// </summary>
        private ManagerClass _manager;
        /// <summary>
        /// Backing cache for ResourceDt. It stays null until the first read of that property, or
        /// until a caller assigns it through the setter.
        /// </summary>
        private SeedDataSet.resourcetypeDataTable _resourceDt;

        public string ADHOC_SUBTASK_PARENT_NODE_NAME = "AdHoc SubTask";
        public string ADHOC_Deliverable_PARENT_NODE_NAME = "AdHoc Deliverable";
        public string WBS_DELIVERABLE_PARENT_NODE_NAME = "Deliverables";
        /// <summary>
        /// ManageScopeSubTaskGrid_Helper and ManageScopeDeliverableGrid_Helper compare the caller
        /// argument to these two strings to decide whether to call across to the other grid.
        /// </summary>
        public string SUBTASK_CALLER = "subtask";
        public string DELIVERABLE_CALLER = "deliverable"; 
        public string SUBTASK_DELIVERABLE_RELATION_NAME = "subtask_deliverable";
        public ArrayList taskIdList = new ArrayList();
        #endregion

        #region Porperties
        /// <summary>
        /// ManageSelectedSubTaskGrid works on this table. It is separate from the SelectedSubTask
        /// property, which is backed by _selectedSubTask and is replaced by every Add or Remove
        /// call.
        /// </summary>
        public wbs.subtaskDataTable selectedSubTasks = new wbs.subtaskDataTable();
        /// <summary>
        /// The scope tables. Rows are upserted into them by primary key with LoadDataRow, and
        /// ScopeSubTaskDT and ScopeTaskDT expose the same objects, so replacing them through those
        /// setters changes the tables every scope method uses.
        /// </summary>
        public wbs.subtaskDataTable scopeSubTasks = new wbs.subtaskDataTable();
        public wbs.deliverableDataTable scopeDeliverables = new wbs.deliverableDataTable();
        public wbs.taskDataTable scopeTask = new wbs.taskDataTable();

        #endregion

        #region Constructor
        /// <summary>
        /// Leaves _manager null. Only the resource-type lookups and the Add, Remove and filter
        /// overloads work on an instance built this way.
        /// </summary>
        public ProjectScopeManager()
        { }

        public ProjectScopeManager(ManagerClass manager)
        {
            _manager = manager;
        }
        #endregion

        #region Paths
        /// <summary>
        /// Each path is the base or local root joined to a relative setting by plain string
        /// concatenation, with no separator added between the two parts.
        /// </summary>
        public string RESOURCE_TYPE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.RESOURCE_TYPE_FILE_PATH;
            }
        }
        public string WBS_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.WBS_FILE_PATH;
            }
        }
        public string DELIVERABLE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.DELIVERABLE_FILE_PATH;
            }
        }
        /// <summary>
        /// Unlike the base-path properties, this one is rooted in the local path. Every read checks
        /// the disk and creates a zero-length file when none exists, so just asking for the path
        /// can create a file.
        /// </summary>
        public string ADHOCTASK_FILE_PATH
        {
            get
            {
                string tasksFile = Common.GetLocalPath + Manager.Properties.FilePath.ADHOCTASK_FILE_PATH;
                if (!System.IO.File.Exists(tasksFile))
                {
                    // OpenOrCreate creates the file without truncating an existing one. The reader
                    // reads nothing, and closing it also closes the stream, so the later Close on
                    // the stream has no further effect.
                    FileStream fsDelFALC = new FileStream(tasksFile, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
                    StreamReader streamReaderDelDelFALD = new StreamReader(fsDelFALC);
                    streamReaderDelDelFALD.Close();
                    fsDelFALC.Close();
                }
                return tasksFile;
            }
        }

        /// <summary>
        /// Mirrors ADHOCTASK_FILE_PATH for the ad-hoc deliverable library: same local root, and a
        /// zero-length file is created on read when none exists.
        /// </summary>
        public string ADHOCDELIVERABLE_FILE_PATH
        {
            get
            {
                string deliverablesFile = Common.GetLocalPath + Manager.Properties.FilePath.ADHOCDELIVERABLE_FILE_PATH;
                if (!System.IO.File.Exists(deliverablesFile))
                {
                    FileStream fsDelFALC = new FileStream(deliverablesFile, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
                    StreamReader streamReaderDelDelFALD = new StreamReader(fsDelFALC);
                    streamReaderDelDelFALD.Close();
                    fsDelFALC.Close();
                }
                return deliverablesFile;
            }
        }
        /// <summary>
        /// The three junction paths are rooted in the base path, with no existence check and no
        /// file creation.
        /// </summary>
        public string TASK_JUNCTION_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.TASK_JUNCTION_FILE_PATH;
            }
        }
        public string JUNCTION_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.JUNCTION_FILE_PATH;
            }
        }

        public string DELIVERABLE_JUNCTION_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.DELIVERABLE_JUNCTION_FILE_PATH;
            }
        }
        #endregion

        #region Resource Type Methods & Properties
        /// <summary>
        /// Loads the table lazily and caches it. A fresh empty table is assigned before loading, so
        /// a source other than Template or ActivityList, or a load that throws, still leaves a
        /// non-null table cached, and later reads return that table without trying again.
        /// </summary>
        public SeedDataSet.resourcetypeDataTable ResourceDt
        {
            get
            {
                if (_resourceDt == null)
                {
                    try
                    {
                        _resourceDt = new SeedDataSet.resourcetypeDataTable();
                        if (Common.projectSource == Enumerations.ProjectSource.Template)
                        {
                            SeedDataSet seedData = ResourceLoader.LoadSeedDataManagerBasics();
                            if (seedData != null && seedData.Tables.Count > 0)
                            {
                                // The seed dataset's own table is kept as it is, not copied. If
                                // the seed data is null or has no tables, the empty table created
                                // above stays in place.
                                _resourceDt = seedData.resourcetype;
                            }                            
                        }
                        else if (Common.projectSource == Enumerations.ProjectSource.ActivityList)
                        {
                            string decryptedString = EncryptDecrypt.DecryptFile(RESOURCE_TYPE_FILE_PATH);
                            // ASCII encoding turns any non-ASCII character in the decrypted text
                            // into '?' before the XML is parsed.
                            byte[] data = System.Text.Encoding.ASCII.GetBytes(decryptedString);
                            MemoryStream memStream = new MemoryStream(data);
                            
                            using (memStream)
                            {
                                _resourceDt.ReadXml(memStream);
                            }
                        }
                    }
                    catch (FileNotFoundException ex)
                    {
                        // The three specific catches wrap the original exception as InnerException
                        // under a message for the user. Any other exception goes up unchanged.
                        throw new Exception("Resource type xml not found.Please contact system admin.", ex);
                    }
                    catch (SecurityException ex)
                    {
                        throw new Exception("Resource type xml is read only.", ex);
                    }
                    catch (XmlException ex)
                    {
                        throw new Exception("Format of Resource type xml is not valid.Please contact system admin.", ex);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }
                return _resourceDt;
            }
            set 
            { 
                _resourceDt = value; 
            }
        }

        /// <summary>
        /// Returns the cached resource table itself as a DataTable, so a control bound to it shares
        /// the cache.
        /// </summary>
        public DataTable BindResourceType()
        {
            try
            {
                return ResourceDt;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Builds a Select filter on id and returns the abrreviation column of the first match, or
        /// an empty string when nothing matches. For example, resourceId "3" gives the filter
        /// id='3'.
        /// </summary>
        public string ResourceNameByID(string resourceId)
        {
            try
            {
                string returnValue = "";
                string criteria = "id='" + resourceId + "'";
                SeedDataSet.resourcetypeRow[] resourceRows = (SeedDataSet.resourcetypeRow[])ResourceDt.Select(criteria);
                if (resourceRows != null && resourceRows.Length > 0)
                {
                    returnValue = resourceRows[0]["abrreviation"].ToString();
                    return returnValue;
                }
                return returnValue;
            }
            catch(Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Reverse lookup: the name is upper-cased, used in a filter on abrreviation, and the id of
        /// the first match is returned, or an empty string. Whether "pm" also matches a stored "Pm"
        /// depends on the table's CaseSensitive setting.
        /// </summary>
        public string ResourceIDByName(string resourceName)
        {
            try
            {
                string returnValue = "";
                string criteria = "abrreviation='" + resourceName.ToUpper() + "'";
                SeedDataSet.resourcetypeRow[] resourceRows = (SeedDataSet.resourcetypeRow[])ResourceDt.Select(criteria);
                if (resourceRows != null && resourceRows.Length > 0)
                {
                    returnValue = resourceRows[0]["id"].ToString();
                    return returnValue;
                }
                return returnValue;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region Subtask Related Codes
        /// <summary>
        /// Holds the table most recently passed to Add or Remove. ResetRowIndex(int, string,
        /// string) reads its rows and TableName.
        /// </summary>
        public wbs.subtaskDataTable SelectedSubTask
        {
            get 
            {
                return this._selectedSubTask;
            }
            set
            {
                this._selectedSubTask = value;
            }
        }

        #region SubTask Add Methods & Properties

        private wbs.subtaskDataTable _selectedSubTask;

        /// <summary>
        /// Upserts one subtask into Table, and Table becomes SelectedSubTask. For an existing id, a
        /// column is copied only where Row's value is not DBNull, so a null in Row never clears a
        /// stored value. A new id is appended through AddTask. Only Task-level rows can reach the
        /// library: a new non-Task row is added with the flag forced to false.
        /// </summary>
        public void Add(wbs.subtaskRow Row, wbs.subtaskDataTable Table, bool IsAddedToLibrary)
        {
            SelectedSubTask = Table;
            wbs.subtaskRow tempRow = (wbs.subtaskRow)SelectedSubTask.Rows.Find(Row.id);
            if (tempRow != null)
            {
                try
                {
                    // The branch is chosen by the stored row's source, not the incoming one.
                    // Subtask-level rows take ten columns, including loe_variables, bu and
                    // practice, and never touch the library. Other rows take seven columns.
                    if (tempRow.source == Convert.ToInt32(Enumerations.WBSComponentLevel.Subtask))
                    {
                        if (Row["name"] != System.DBNull.Value) tempRow.name = Row.name;
                        if (Row["uom"] != System.DBNull.Value) tempRow.uom = Row.uom;
                        if (Row["loe_constant_hours"] != System.DBNull.Value) tempRow.loe_constant_hours = Row.loe_constant_hours;
                        if (Row["loe_variables"] != System.DBNull.Value) tempRow.loe_variables = Row.loe_variables;
                        if (Row["dependencies"] != System.DBNull.Value) tempRow.dependencies = Row.dependencies;
                        if (Row["resource_type"] != System.DBNull.Value) tempRow.resource_type = Row.resource_type;
                        if (Row["desc_short"] != System.DBNull.Value) tempRow.desc_short = Row.desc_short;
                        if (Row["desc_long"] != System.DBNull.Value) tempRow.desc_long = Row.desc_long;
                        if (Row["bu"] != System.DBNull.Value) tempRow.bu = Row.bu;
                        if (Row["practice"] != System.DBNull.Value) tempRow.practice = Row.practice;
                    }
                    else
                    {
                        if (Row["name"] != System.DBNull.Value) tempRow.name = Row.name;                      
                        if (Row["resource_type"] != System.DBNull.Value) tempRow.resource_type = Row.resource_type;
                        if (Row["desc_short"] != System.DBNull.Value) tempRow.desc_short = Row.desc_short;
                        if (Row["desc_long"] != System.DBNull.Value) tempRow.desc_long = Row.desc_long;
                        if (Row["uom"] != System.DBNull.Value) tempRow.uom = Row.uom;
                        if (Row["dependencies"] != System.DBNull.Value) tempRow.dependencies = Row.dependencies;
                        if (Row["loe_constant_hours"] != System.DBNull.Value) tempRow.loe_constant_hours = Row.loe_constant_hours;
                        if (IsAddedToLibrary) AddtoLibrary(tempRow);
                    }
                }
                catch (Exception ex)
                {
                    throw ex;
                }
            }
            else
            {
                if (Row.source == Convert.ToInt32(Enumerations.WBSComponentLevel.Task))
                    AddTask(Row, IsAddedToLibrary);
                else
                {
                    // AddTask sets index again to the same count, so the value it writes is the
                    // one that stays.
                    Row.index = SelectedSubTask.Rows.Count;
                    AddTask(Row, false);
                }
            }
        }

        /// <summary>
        /// Only rows whose source is Task level are written; any other row returns without touching
        /// the file. The whole library file is read into a new table and then written back whole,
        /// so each call rewrites the file.
        /// </summary>
        private void AddtoLibrary(wbs.subtaskRow subtaskrow)
        {
            try
            {
                if (subtaskrow.source == Convert.ToInt32(Enumerations.WBSComponentLevel.Task))
                {
                    string libFile = ADHOCTASK_FILE_PATH;
                    wbs.subtaskDataTable Table = new wbs.subtaskDataTable();
                    Table.ReadXml(libFile); 
                    // Adds an Int32 reOrder column captioned "Bottom" to this in-memory table
                    // only. WriteXml then saves it with the rows.
                    DataColumn column = new DataColumn();
                    column.ColumnName = "reOrder";
                    column.DataType = System.Type.GetType("System.Int32");
                    column.Caption = "Bottom";
                    Table.Columns.Add(column);
                    // An existing library row is updated column by column, skipping DBNull values
                    // in the incoming row, in the same way as Add.
                    wbs.subtaskRow tempRow = (wbs.subtaskRow)Table.Rows.Find(subtaskrow.id);
                    if (tempRow != null)
                    {
                        if (subtaskrow["name"] != System.DBNull.Value) tempRow.name = subtaskrow.name;
                        if (subtaskrow["resource_type"] != System.DBNull.Value) tempRow.resource_type = subtaskrow.resource_type;
                        if (subtaskrow["desc_short"] != System.DBNull.Value) tempRow.desc_short = subtaskrow.desc_short;
                        if (subtaskrow["desc_long"] != System.DBNull.Value) tempRow.desc_long = subtaskrow.desc_long;
                        if (subtaskrow["uom"] != System.DBNull.Value) tempRow.uom = subtaskrow.uom;
                        if (subtaskrow["loe_constant_hours"] != System.DBNull.Value) tempRow.loe_constant_hours = subtaskrow.loe_constant_hours;
                        if (subtaskrow["dependencies"] != System.DBNull.Value) tempRow.dependencies = subtaskrow.dependencies;
                        
                        Table.WriteXml(libFile);
                    }
                    else
                    {
                        wbs.subtaskRow NewRow = Table.NewsubtaskRow();
                        // Copies values by position, which relies on the source row having the
                        // typed table's column order. reOrder is the last column and gets no value
                        // from the shorter array, so it stays null.
                        NewRow.ItemArray = subtaskrow.ItemArray;
                        Table.AddsubtaskRow(NewRow);
                        Table.WriteXml(libFile);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Appends a row at the end and gives it the next 0-based index. For example, a table with
        /// 3 rows gives index 3. The index is set on the caller's row before copying so that the
        /// copy carries it.
        /// </summary>
        private void AddTask(wbs.subtaskRow Row, bool IsAddedToLibrary)
        {
            try
            {
                Row.index = SelectedSubTask.Rows.Count;
                if (Row.source == Convert.ToInt32(Enumerations.WBSComponentLevel.Subtask))
                {
                    // Subtask-level rows are brought in with ImportRow, which keeps their values
                    // and row state. Any other row is copied through ItemArray into a new row,
                    // which starts in the Added state.
                    SelectedSubTask.ImportRow(Row);
                }
                else 
                {
                    wbs.subtaskRow NewRow = SelectedSubTask.NewsubtaskRow();
                    NewRow.ItemArray = Row.ItemArray;        
                    SelectedSubTask.AddsubtaskRow(NewRow);
                }
                // The original row, not the copy, is passed to the library. That row's source
                // decides whether AddtoLibrary writes anything.
                if (IsAddedToLibrary) AddtoLibrary(Row);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region SubTask Helper Methods & Properties

        #region SubTask Sort Methods

        /// <summary>
        /// Linear scan that returns the position in Rows of the first row with the same id, or -1.
        /// It is the collection position, not the value of the index column.
        /// </summary>
        public int GetRowIndex(wbs.subtaskRow SubTaskRow, wbs.subtaskDataTable Table)
        {
            try
            {
                for (int i = 0; i <= Table.Rows.Count - 1; i++)
                {
                    wbs.subtaskRow Row = (wbs.subtaskRow)Table.Rows[i];
                    if (Row.id == SubTaskRow.id)
                    {
                        return i;
                    }
                }
                return -1;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region SubTask Filter Methods & Properties

        /// <summary>
        /// This function filter the subtask according to the source level which is caller
        /// </summary>
        /// <param name="Table">DataTable Refers to the table which need to be filtered</param>
        /// <param name="FilterCriteria">Int32 enumaration variable which refers to the level</param>
        /// <returns></returns>
        public wbs.subtaskDataTable GetFilterRows(wbs.subtaskDataTable Table, Enumerations.WBSComponentLevel FilterCriteria)
        {
            try
            {
                // The enum value is turned into its integer, giving a filter such as source=2, and
                // the matches are copied with ImportRow into a new table. When nothing matches,
                // the method returns null rather than an empty table, so callers must check for
                // null.
                string criteria = "source=" + Convert.ToInt32(FilterCriteria);
                DataRow[] Results = Table.Select(criteria);
                if (Results != null && Results.Length > 0)
                {
                    wbs.subtaskDataTable TempTable = new wbs.subtaskDataTable();
                    foreach (DataRow Row in Results)
                    {
                        TempTable.ImportRow(Row);
                    }
                    return TempTable;
                }
                return null;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #endregion

        #region SubTask Remove Methods & Properties
        /// <summary>
        /// When the id is present, the rows after it first have their index lowered by one and then
        /// the row is removed, so the index values stay contiguous. For example, with indexes 0 to
        /// 4, removing position 2 turns 3 and 4 into 2 and 3.
        /// </summary>
        public void Remove(wbs.subtaskRow Row, wbs.subtaskDataTable Table, bool IsRemoveFromUserLibrary)
        {
            try
            {
                SelectedSubTask = Table;
                if (SelectedSubTask.Rows.Find(Row.id) != null)
                {
                    // Table and SelectedSubTask are the same object here, so the name check inside
                    // ResetRowIndex passes. The position is that of an existing row because Find
                    // has just found it.
                    ResetRowIndex(GetRowIndex(Row, Table), Table.TableName, "");
                    SelectedSubTask.Rows.Remove(SelectedSubTask.Rows.Find(Row.id));
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }          
        }

        /// <summary>
        /// The unused third parameter only keeps this signature apart from the public deliverable
        /// overload. No shift is needed when the removed row is the last one, hence the index &lt;
        /// Count - 1 test. A position of -1 would lower the index of every row, so callers pass the
        /// position of a row that exists.
        /// </summary>
        private void ResetRowIndex(int index, string TableName, string nothing)
        {
            try
            {
                if (TableName == this.SelectedSubTask.TableName && index < SelectedSubTask.Rows.Count - 1)
                {
                    index++;
                    for (int i = index; i <= SelectedSubTask.Rows.Count - 1; i++)
                    {
                        wbs.subtaskRow Row = this.SelectedSubTask[i];
                        if (Row != null)
                        {
                            Row.index = Row.index - 1;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        } 
        #endregion

        /// <summary>
        /// Returns the name of the first task whose task_Id equals TaskId. It returns an empty
        /// string both when the table is empty and when nothing matches.
        /// </summary>
        public string GetTaskName(int TaskId, wbs.taskDataTable Task)
        {
            try
            {
                if (Task.Rows.Count > 0)
                {
                    string strTaskId = TaskId.ToString();
                    string criteria = "task_Id=" + Convert.ToInt32(strTaskId);
                    DataRow[] Results = Task.Select(criteria);                    
                    if (Results != null && Results.Length > 0)
                    {
                        string strResults = "";
                        strResults = Results[0]["name"].ToString();
                        return strResults;
                    }
                    return string.Empty;
                }
                return string.Empty;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }        
        #endregion

        #region Deliverables Related Codes

        #region Deliverable Add&Remove Methods&Properties
        /// <summary>
        /// Holds the deliverable table most recently passed to Add, Remove or GetRowIndex.
        /// ResetRowIndex(int, string) reads it.
        /// </summary>
        private wbs.deliverableDataTable _selectedDeliverable;
        public wbs.deliverableDataTable SelectedDeliverable
        {
            get
            {
                return this._selectedDeliverable;
            }
            set
            {
                this._selectedDeliverable = value;
            }
        }

        #region Helper Methods for Add & Remove Methods
        /// <summary>
        /// Unlike the subtask overload, this one also stores Table in SelectedDeliverable as a side
        /// effect. It then returns the position of the matching id, or -1.
        /// </summary>
        public int GetRowIndex(wbs.deliverableRow DeliverableRow, wbs.deliverableDataTable Table)
        {
            try
            {
                SelectedDeliverable = Table;
                for (int i = 0; i <= SelectedDeliverable.Rows.Count - 1; i++)
                {
                    wbs.deliverableRow Row = (wbs.deliverableRow)SelectedDeliverable.Rows[i];
                    if (Row.id == DeliverableRow.id)
                    {
                        return i;
                    }
                }
                return -1;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Deliverable counterpart of AddTask. It gives the row the next 0-based index, imports
        /// Deliverable-level rows, and copies any other source through ItemArray into a new Added
        /// row.
        /// </summary>
        private void AddDeliverable(wbs.deliverableRow Row, bool IsAddedToLibrary)
        {
            try
            {
                Row.index = SelectedDeliverable.Rows.Count;
                if (Row.source == Convert.ToInt32(Enumerations.WBSComponentLevel.Deliverable))
                {
                    SelectedDeliverable.ImportRow(Row);
                }
                else
                {
                    wbs.deliverableRow NewRow = SelectedDeliverable.NewdeliverableRow();
                    NewRow.ItemArray = Row.ItemArray;
                    SelectedDeliverable.AdddeliverableRow(NewRow);
                }
                if (IsAddedToLibrary) AddtoLibrary(Row);
        }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Unlike the subtask version, this writes whatever the row's source is. An existing
        /// library row only gets its name updated. A new row gets only name, id and source, and the
        /// other columns keep their defaults.
        /// </summary>
        private void AddtoLibrary(wbs.deliverableRow DeliverableRow)
        {
            try
            {

                string libFile = ADHOCDELIVERABLE_FILE_PATH;
                wbs.deliverableDataTable Table = new wbs.deliverableDataTable();
                Table.ReadXml(libFile);
                wbs.deliverableRow tempRow = (wbs.deliverableRow)Table.Rows.Find(DeliverableRow.id);
                if (tempRow != null)
                {
                    if (DeliverableRow["name"] != System.DBNull.Value) tempRow.name = DeliverableRow.name;                    
                    Table.WriteXml(libFile);
                }
                else
                {
                    wbs.deliverableRow NewRow = Table.NewdeliverableRow();
                    if (DeliverableRow["name"] != System.DBNull.Value) NewRow.name = DeliverableRow.name;
                    if (DeliverableRow["id"] != System.DBNull.Value) NewRow.id = DeliverableRow.id;
                    // The source value is copied only when the incoming row's type column is not
                    // DBNull.
                    if (DeliverableRow["type"] != System.DBNull.Value) NewRow.source = DeliverableRow.source;   
                    Table.AdddeliverableRow(NewRow);
                    Table.WriteXml(libFile);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region Add & Remove Methods
        /// <summary>
        /// Adding and updating method for deliverables
        /// </summary>
        /// <param name="Row">Refering paremeter with new value</param>
        /// <param name="Table">Refering paremeter which need to be updated</param>
        /// <param name="IsAddedToLibrary">Flag indicates whether rows need to be stored in the user paractice library</param>
        public void Add(wbs.deliverableRow Row, wbs.deliverableDataTable Table, bool IsAddedToLibrary)
        {
            try
            {
                // Table becomes SelectedDeliverable. For an id already in the table, only the name
                // is replaced from Row and, if asked, the row is written to the ad-hoc library.
                // Otherwise the row is appended through AddDeliverable.
                SelectedDeliverable = Table;
                wbs.deliverableRow tempRow = (wbs.deliverableRow)SelectedDeliverable.Rows.Find(Row.id);
                if (tempRow != null)
                {
                    try
                    {                       
                        if (tempRow["name"] != System.DBNull.Value) tempRow.name = Row.name;
                        if (IsAddedToLibrary) AddtoLibrary(tempRow);
                    }
                    catch (Exception) { }
                }
                else 
                {
                    AddDeliverable(Row,IsAddedToLibrary);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Removes the row from Table as the subtask Remove does, lowering the index of later rows
        /// first. The library removal runs whenever the flag is set, even if the id was not in
        /// Table.
        /// </summary>
        public void Remove(wbs.deliverableRow Row, wbs.deliverableDataTable Table, bool IsRemoveFromLibrary)
        {
            try
            {
                SelectedDeliverable = Table;
                if(SelectedDeliverable.Rows.Find(Row.id)!=null)
                {
                    // GetRowIndex sets SelectedDeliverable to the same table again, and
                    // ResetRowIndex then compares against that table's name.
                    ResetRowIndex(GetRowIndex(Row,SelectedDeliverable),SelectedDeliverable.TableName);
                    SelectedDeliverable.Rows.Remove(Table.Rows.Find(Row.id));
                }
                if (IsRemoveFromLibrary) RemoveFromLibrary(Row);

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Reads the whole ad-hoc deliverable file, removes the row with the same id, and writes
        /// the file back. When the id is absent, nothing is written, but reading the path property
        /// may still have created an empty file.
        /// </summary>
        public void RemoveFromLibrary(wbs.deliverableRow Row)
        {
            try
            {
                string libFile = ADHOCDELIVERABLE_FILE_PATH;
                wbs.deliverableDataTable Table = new wbs.deliverableDataTable();
                Table.ReadXml(libFile);
                if (Table.Rows.Find(Row.id) != null)
                {
                    Table.Rows.Remove(Table.Rows.Find(Row.id));
                    Table.WriteXml(libFile);
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }            
        #endregion

        /// <summary>
        /// Same shift as the subtask overload, applied to SelectedDeliverable. Every row after the
        /// given position has its index lowered by one, and nothing happens for the last position
        /// or for a different table name.
        /// </summary>
        public void ResetRowIndex(int index, string TableName)
        {
            try
            {
                if (TableName == this.SelectedDeliverable.TableName && index < SelectedDeliverable.Rows.Count - 1)
                {
                    index++;
                    for (int i = index; i <= SelectedDeliverable.Rows.Count - 1; i++)
                    {
                        wbs.deliverableRow Row = SelectedDeliverable[i];
                        if (Row != null)
                        {
                            Row.index = Row.index - 1;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region Filter Methods

        public wbs.deliverableDataTable GetFilterRows(wbs.deliverableDataTable Table, Enumerations.WBSComponentLevel FilterCriteria)
        {
            try
            {
                // Deliverables are filtered on their type column, not on source as subtasks are.
                // No match also returns null here.
                string criteria = "type=" + Convert.ToInt32(FilterCriteria);
                DataRow[] Results = Table.Select(criteria);
                if (Results != null && Results.Length > 0)
                {
                    wbs.deliverableDataTable TempTable = new wbs.deliverableDataTable();
                    foreach (DataRow Row in Results)
                    {
                        TempTable.ImportRow(Row);
                    }
                    return TempTable;
                }
                return null;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        } 	
        #endregion

        #endregion

        #region Manage SubTask Grid
        /// <summary>
        /// Each row is deleted only when shouldAdd is false and its id is present. Every other row
        /// goes to Rows.Add, which throws if the row still belongs to another table. Delete only
        /// marks a row as Deleted until AcceptChanges, except for a row that is still Added, which
        /// is removed straight away.
        /// </summary>
        public void ManageSelectedSubTaskGrid(wbs.subtaskRow[] subTaskRow, bool shouldAdd)
        {
            try
            {  
                foreach (wbs.subtaskRow row in subTaskRow)
                {
                    wbs.subtaskRow existrow = this.selectedSubTasks.FindByid(row.id);
                    if (!shouldAdd && existrow != null)
                    {
                        existrow.Delete();
                    }
                    else
                        this.selectedSubTasks.Rows.Add(row);
                }

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Returns the first deliverable whose subtask_Id matches, or null. Null is also returned
        /// for an empty table and for any exception raised during the lookup.
        /// </summary>
        public wbs.deliverableRow GetDeliverableBySubTaskId(int subTaskId, wbs.deliverableDataTable deliverableTable)
        {
            try
            {
                if (deliverableTable.Rows.Count > 0)
                {
                    string criteria = "subtask_Id=" + subTaskId;
                    DataRow[] Results = deliverableTable.Select(criteria);
                    if (Results != null && Results.Length > 0)
                    {
                        return (wbs.deliverableRow)Results[0];
                    }
                    return null;
                }
                return null;
            }
            catch (Exception ex)
            {
            }
            return null;
        }

        /// <summary>
        /// Same lookup as GetDeliverableBySubTaskId, run against a subtask table on its subtask_Id
        /// column.
        /// </summary>
        public wbs.subtaskRow GetWbsSubTaskByDeliverable(int subTaskId, wbs.subtaskDataTable subTaskTable)
        {
            try
            {
                if (subTaskTable.Rows.Count > 0)
                {
                    string criteria = "subtask_Id=" + subTaskId;
                    DataRow[] Results = subTaskTable.Select(criteria);
                    if (Results != null && Results.Length > 0)
                    {
                        return (wbs.subtaskRow)Results[0];
                    }
                    return null;
                }
                return null;
            }
            catch (Exception)
            {
            }
            return null;
        }
         #endregion

        #region Manager And Scope Pulldown Manager's Methods

        #region ScopeSubtaskGridMethods

        public wbs.taskDataTable ScopeTaskDT
        {
            get
            {
                return this.scopeTask;
            }
            set
            {
                this.scopeTask = value;
            }
        }
        public wbs.subtaskDataTable ScopeSubTaskDT
        {
            get
            {
                return this.scopeSubTasks;
            }
            set
            {
                this.scopeSubTasks = value;
            }
        }

        /// <summary>
        /// Chooses which subtasks to act on from ItemSource, passes each one to the helper, and
        /// collects one string per subtask processed. Each string is the ui_ref of the subtask's
        /// first deliverable, or an empty string when there is none or the helper skipped it. The
        /// loops over many rows take their rows from Wbs_Manager, filtered by searchText.
        /// </summary>
        public List<String> ManageScopeSubTaskGrid(string componentID, Enumerations.ScopeItemSource ItemSource, bool isCheckBoxChecked, string caller,string searchText,bool isDeletedFromLib)
        {
            List<String> deliverableIds = new List<String>();
      
            try
            {               
                string deliverableId = "";
                if (Enumerations.ScopeItemSource.AdhocSubtask == ItemSource || Enumerations.ScopeItemSource.WBSSubtask == ItemSource || Enumerations.ScopeItemSource.AdhocSubtaskReq == ItemSource ||             
                    Enumerations.ScopeItemSource.WBSDeliverableSubtask == ItemSource)
                {
                    wbs.subtaskRow subTaskRow = this._manager.Wbs_Manager.WBSDS.subtask.FindByid(componentID);
                    if (subTaskRow != null)
                    {
                        deliverableId = ManageScopeSubTaskGrid_Helper(subTaskRow, isCheckBoxChecked, caller,isDeletedFromLib);
                        deliverableIds.Add(deliverableId);
                        /*We search the scopesubtaskitems ,if the bulk needs to be deleted from library we should not get theose values from wbsdata set ,so checking is done whether the
                        *value exists from table,if not go for deleting that causes service not to part effected.
                        *This case occurs when some wbs items are deleted from libaray through user project */
                    }
                    else if(subTaskRow == null)
                    {
                        // If the id is in neither the WBS dataset nor the scope table, subTaskRow
                        // is null here, and the helper throws on its first member access.
                        subTaskRow = scopeSubTasks.FindByid(componentID);
                        deliverableId = ManageScopeSubTaskGrid_Helper(subTaskRow, isCheckBoxChecked, caller, isDeletedFromLib);
                        deliverableIds.Add(deliverableId);
                    }
                }
                else if (Enumerations.ScopeItemSource.WBSSubtaskLib == ItemSource || Enumerations.ScopeItemSource.AdhocSubtaskLib == ItemSource)
                {
                    // Library sources look only in the ad-hoc library dataset. An unknown id adds
                    // nothing to the returned list.
                    wbs.subtaskRow subTaskRow = this._manager.User_Data_Manager.AdHocLibrarySubTaskDS.FindByid(componentID);
                    if (subTaskRow != null)
                    {
                        deliverableId = ManageScopeSubTaskGrid_Helper(subTaskRow, isCheckBoxChecked, caller,isDeletedFromLib);
                        deliverableIds.Add(deliverableId);
                    }

                }
                else
                {
                    if (Enumerations.ScopeItemSource.AdhocSubtaskLibAll == ItemSource)
                    {
                        List<wbs.subtaskRow> subTask = this._manager.Wbs_Manager.GetSubTaskRows(Enumerations.ScopeItemSource.AdhocSubtask, searchText);
                        foreach (wbs.subtaskRow row in subTask)
                        {
                            deliverableId = ManageScopeSubTaskGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLib);
                            deliverableIds.Add(deliverableId);
                        }
                    }
                    else
                    {
                        // Any other source is passed to FindSubTasks with componentID and
                        // searchText, and every subtask it returns is processed.
                        List<wbs.subtaskRow> subtaskrows = this._manager.Wbs_Manager.FindSubTasks(componentID.ToString(),searchText);
                        foreach (wbs.subtaskRow row in subtaskrows)
                        {
                            deliverableId = ManageScopeSubTaskGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLib);
                            deliverableIds.Add(deliverableId);
                        }
                    }
                }
                return deliverableIds;
            }

            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Adds the subtask to or removes it from the scope tables. For subtasks that do not come
        /// from a library, it then acts on the subtask's first deliverable. With a caller of
        /// "subtask", the deliverable side does not call back. With any other caller, the
        /// deliverable helper calls ManageScopeSubTaskGrid once with DELIVERABLE_CALLER, and the
        /// chain stops there. The return value is that deliverable's ui_ref, or an empty string.
        /// </summary>
        private string ManageScopeSubTaskGrid_Helper(wbs.subtaskRow subTaskRow, bool shouldAdd, string caller, bool isDeletedFromLib)
        {
            try
            {
                string uiRef = "";
                if (shouldAdd)
                {
                    // An ad-hoc subtask with an empty group is put into the "ADHOC" group before
                    // it is copied into scope. The change is made on the source row itself.
                    if (subTaskRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocSubtask) && subTaskRow.group == string.Empty)
                    {
                        subTaskRow.group = "ADHOC";
                    }                   
                    // LoadDataRow with OverwriteChanges updates the row with the same key or adds
                    // a new one, so adding twice does not create a duplicate. The parent task is
                    // loaded as well, with its changes accepted.
                    ScopeSubTaskDT.LoadDataRow(subTaskRow.ItemArray, LoadOption.OverwriteChanges);
                    if (subTaskRow.taskRow != null)
                        scopeTask.LoadDataRow(subTaskRow.taskRow.ItemArray, true);
                }
                else
                {
                    wbs.subtaskRow deliverableSubtaskRow = this.ScopeSubTaskDT.FindByid(subTaskRow.id);
                    if (deliverableSubtaskRow != null)
                    {
                        this.ScopeSubTaskDT.Rows.Remove(deliverableSubtaskRow);
                    }
                }
                //WBSSubTask and ADHOCSubtask
                if (subTaskRow.source != Convert.ToInt32(Enumerations.ScopeItemSource.AdhocSubtaskLib) && subTaskRow.source != Convert.ToInt32(Enumerations.ScopeItemSource.WBSSubtaskLib))
               
                {
                    if (!isDeletedFromLib)
                    {
                        wbs.deliverableRow[] DeliverableRows = subTaskRow.GetdeliverableRows();
                        if (DeliverableRows.Length > 0 && caller != DELIVERABLE_CALLER)
                        {
                            // Only the first deliverable is handled. The original caller is passed
                            // on unchanged, and that is what decides whether the deliverable
                            // helper calls back into the subtask grid.
                            this.ManageScopeDeliverableGrid(DeliverableRows[0].id, (Enumerations.ScopeItemSource)DeliverableRows[0].source, shouldAdd, caller,string.Empty,false,string.Empty);
                            uiRef = DeliverableRows[0].ui_ref;
                        }
                    }
                    else
                    {
                        // Deleting from the library keeps the deliverable but detaches it. It is
                        // dropped from scope, its subtask_id is set to "-1", it is reloaded into
                        // the WBS dataset, and it is saved to the library as a standalone ad-hoc
                        // deliverable. The subtask is then removed from the library and from the
                        // WBS dataset, and the deliverable work runs first while the subtask row
                        // is still in its table.
                        wbs.deliverableRow[] DeliverableRows = subTaskRow.GetdeliverableRows();
                        if (DeliverableRows.Length > 0 && caller != DELIVERABLE_CALLER)
                        {
                            // The ui_ref is read before the deliverable is detached and reloaded,
                            // so the returned value is the one from before the change.
                            uiRef = DeliverableRows[0].ui_ref;
                            //Remove deliverable from ScopeDeliverable
                            if (this.scopeDeliverables.Rows.Contains(DeliverableRows[0].id))
                            {
                                this.scopeDeliverables.Rows.Remove(this.scopeDeliverables.FindByid(DeliverableRows[0].id));
                                this.scopeDeliverables.AcceptChanges();
                            }
                            //Detach deliverable from its subtask in wbs dataset if its present
                            if (this._manager.Wbs_Manager.WBSDS.deliverable.Rows.Contains(DeliverableRows[0].id))
                            {                              
                                DeliverableRows[0].subtask_id = "-1";
                                _manager.Wbs_Manager.WBSDS.deliverable.LoadDataRow(DeliverableRows[0].ItemArray, LoadOption.OverwriteChanges);
                                _manager.Wbs_Manager.WBSDS.deliverable.AcceptChanges();
                            }
                             _manager.User_Data_Manager.SaveAdHocDeliverableInLibrary(DeliverableRows[0]);
                        }
                        this._manager.User_Data_Manager.RemoveAdHocSubTaskFromLibrary(subTaskRow);
                        //Remove SubTask from wbs dataset if its present
                        if (this._manager.Wbs_Manager.WBSDS.subtask.Rows.Contains(subTaskRow.id))
                        {
                            this._manager.Wbs_Manager.WBSDS.subtask.Rows.Remove(subTaskRow);
                            this._manager.Wbs_Manager.WBSDS.subtask.AcceptChanges();
                        }
                    }

                }
                return uiRef;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Passes the task straight to Wbs_Manager.SaveWbsTask; nothing is added to scopeTask here.
        /// </summary>
        public void SaveTask(wbs.taskRow taskRpw)
        {
            try
            {
                this._manager.Wbs_Manager.SaveWbsTask(taskRpw);
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Upserts the subtask into both the scope table and the WBS dataset, so the two show the
        /// same values. Only ad-hoc sources, AdhocSubtask and AdhocSubtaskLib, are also saved to
        /// the user's library. WBS subtasks stay in memory.
        /// </summary>
        public void SaveSubTask(wbs.subtaskRow subTask)
        {
            try
            {
                ScopeSubTaskDT.LoadDataRow(subTask.ItemArray, LoadOption.OverwriteChanges);                             
                _manager.Wbs_Manager.WBSDS.subtask.LoadDataRow(subTask.ItemArray, LoadOption.OverwriteChanges);                
                if (subTask.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocSubtask))
                {
                    this._manager.User_Data_Manager.SaveAdhocTaskInLibrary(subTask); 
                }
				 else if (subTask.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocSubtaskLib))
                {
                    this._manager.User_Data_Manager.SaveAdhocTaskInLibrary(subTask); 
                }
	
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        #endregion

        #region ScopeDeliverableGrid

        /// <summary>
        /// Upserts the deliverable into the scope table and the WBS dataset. Only the
        /// AdhocDeliverable source is also saved to the library.
        /// </summary>
        public void SaveDeliverable(wbs.deliverableRow deliverableRow)
        {
            try
            {                
                scopeDeliverables.LoadDataRow(deliverableRow.ItemArray, LoadOption.OverwriteChanges);                
                _manager.Wbs_Manager.WBSDS.deliverable.LoadDataRow(deliverableRow.ItemArray, LoadOption.OverwriteChanges);
                
                if (deliverableRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocDeliverable))
                    this._manager.User_Data_Manager.SaveAdHocDeliverableInLibrary(deliverableRow);                
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        /// <summary>
        /// Chooses deliverables from ItemSource, passes each one to the helper, and returns the
        /// ui_ref of every linked subtask whose ui_ref is not empty. Because the helper can call
        /// into the subtask grid, adding or removing a deliverable also changes its subtask's place
        /// in scope.
        /// </summary>
        public List<String> ManageScopeDeliverableGrid(string componentID, Enumerations.ScopeItemSource ItemSource, bool isCheckBoxChecked, string caller, string searchText,bool isDeletedFromLibrary, string categoryName)
        {
            List<string> subTaskIds = new List<string>();
            try
            {          
                string searchCriteria = "";
                // A non-empty searchText becomes a LIKE filter prefix ending in "and ", with
                // single quotes doubled. For example, O'Neil gives "(category like '%O''Neil%' or
                // name like '%O''Neil%') and ". An empty searchText leaves the criteria empty, and
                // Select with an empty filter returns all rows.
                if(searchText != "")
                {
                    string escapedText = searchText == null ? "" : searchText.Replace("'", "''");
                    searchCriteria = "(category like '%" + escapedText + "%' or name like '%" + escapedText + "%') and ";

                }
                if (Enumerations.ScopeItemSource.AdhocDeliverable == ItemSource || Enumerations.ScopeItemSource.AdhocDeliverableSubtask == ItemSource || Enumerations.ScopeItemSource.WBSDeliverable == ItemSource)
                {
                    // componentID must be in the WBS deliverable table, because the next line
                    // reads subtask_id from the row it finds. A deliverable with no linked subtask
                    // adds nothing to the list.
                    wbs.deliverableRow deliverableRow = this._manager.Wbs_Manager.WBSDS.deliverable.FindByid(componentID);
                    wbs.subtaskRow subTaskRow = this._manager.Wbs_Manager.WBSDS.subtask.FindByid(deliverableRow.subtask_id);
                    if (subTaskRow != null)
                        subTaskIds.Add(subTaskRow.ui_ref);
                    ManageScopeDeliverableGrid_Helper(deliverableRow, isCheckBoxChecked, caller, isDeletedFromLibrary, categoryName);
                }
                else if (Enumerations.ScopeItemSource.AdhocSubtaskLibDel == ItemSource)
                {
                    // Takes every ad-hoc deliverable that matches searchText. The helper runs for
                    // each row, but a subtask ui_ref is collected only when the row has a linked
                    // subtask with a non-empty ui_ref.
                    List<wbs.deliverableRow> delRows = this._manager.Wbs_Manager.GetDeliverableRows(Enumerations.ScopeItemSource.AdhocDeliverable, searchText);
                    foreach (wbs.deliverableRow row in delRows)
                    {
                        if (row.subtaskRow != null && row.subtaskRow.ui_ref != string.Empty)
                        {
                            subTaskIds.Add(row.subtaskRow.ui_ref);
                            ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                        }
                        else ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                    }
                }                
                else if (Enumerations.ScopeItemSource.WBSDeliverableAll == ItemSource)
                {
                    // Same as the ad-hoc branch, but over WBS deliverables that match searchText.
                    List<wbs.deliverableRow> delRows = this._manager.Wbs_Manager.GetDeliverableRows(Enumerations.ScopeItemSource.WBSDeliverable, searchText);
                    foreach (wbs.deliverableRow row in delRows)
                    {
                        if (row.subtaskRow != null && row.subtaskRow.ui_ref != string.Empty)
                        {
                            subTaskIds.Add(row.subtaskRow.ui_ref);
                            ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                        }
                        else ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                    }
                }
                else if (Enumerations.ScopeItemSource.WBSDeliverableSubCat == ItemSource)
                {
                    // An empty categoryName selects nothing. Otherwise an exact category test is
                    // appended to the search prefix. For example, searchText "net" and category
                    // "Design" give "(category like '%net%' or name like '%net%') and
                    // category='Design'".
                    if (categoryName != string.Empty)
                    {                        
                        string escapedCategory = categoryName == null ? "" : categoryName.Replace("'", "''");
                        searchCriteria = searchCriteria + "category='" + escapedCategory + "'";
                        foreach (wbs.deliverableRow row in this._manager.Wbs_Manager.WBSDeliverableDT.Select(searchCriteria))
                        {
                            if (row.subtaskRow != null && row.subtaskRow.ui_ref != string.Empty)
                            {
                                subTaskIds.Add(row.subtaskRow.ui_ref);
                                ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                            }
                            else ManageScopeDeliverableGrid_Helper(row, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                        }
                    }
                }
                else if (Enumerations.ScopeItemSource.Service == ItemSource)
                {
                    // Gets the ids of the subtasks under the service's tasks, then handles each
                    // WBS deliverable whose linked subtask is in that list. The row is looked up
                    // again by id in the WBS dataset before it is handled.
                    List<string> subTask = GetSubTaskAssociatedWithservice(componentID);               
                    foreach (wbs.deliverableRow row in this._manager.Wbs_Manager.WBSDeliverableDT.Select(searchCriteria))
                    {
                        if (row.subtaskRow != null && row.subtaskRow.ui_ref != string.Empty && subTask.Contains(row.subtask_id))
                        {
                            wbs.deliverableRow deliverableRow = this._manager.Wbs_Manager.WBSDS.deliverable.FindByid(row.id);
                            wbs.subtaskRow subTaskRow = this._manager.Wbs_Manager.WBSDS.subtask.FindByid(deliverableRow.subtask_id);
                            if (subTaskRow != null)
                                subTaskIds.Add(subTaskRow.ui_ref);
                            ManageScopeDeliverableGrid_Helper(deliverableRow, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                        }
                    }
                }
                else
                {
                    // Any other source handles every WBS deliverable. The ui_ref is collected only
                    // when the linked subtask's ui_ref is not empty, but the helper runs for every
                    // row.
                    wbs.deliverableRow[] deliverableRows = this._manager.Wbs_Manager.GetAllWBSDeliverables();
                    foreach (wbs.deliverableRow deliverableRow in deliverableRows)
                    {
                        if (deliverableRow.subtaskRow != null && deliverableRow.subtaskRow.ui_ref != "")
                             subTaskIds.Add(deliverableRow.subtaskRow.ui_ref);
                        ManageScopeDeliverableGrid_Helper(deliverableRow, isCheckBoxChecked, caller,isDeletedFromLibrary,categoryName);
                    }
                }
                return subTaskIds;
            }

            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Adds the deliverable to or removes it from scopeDeliverables. The linked subtask is
        /// looked up first, before anything is removed, so that the final call into the subtask
        /// grid still has it. It always returns an empty string.
        /// </summary>
        private string ManageScopeDeliverableGrid_Helper(wbs.deliverableRow delRow, bool shouldAdd, string caller,bool isDeletedFromLibrary,string categoryName)
        {
            try
            {
                wbs.subtaskRow subtaskRow = this._manager.Wbs_Manager.WBSDS.subtask.FindByid(delRow.subtask_id);
                if (shouldAdd)
                {
                    // IscategoryNull is tested first because reading a DBNull value through a
                    // typed accessor throws. A blank category is filled with the caption for the
                    // row's source, and the change is made on the source row before it is copied
                    // into scope.
                    if (delRow.IscategoryNull() || delRow.category.Trim() == "")
                    {
                        if (delRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.WBSDeliverable))
                        {
                            delRow.category = this._manager.Wbs_Manager.WBS_DEL_CATEGORY_CAPTION_FOR_TV;
                        }
                        else if (delRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocDeliverable) || delRow.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdhocDeliverableSubtask))
                        {
                            delRow.category = this._manager.Wbs_Manager.ADHOC_DEL_CATEGORY_CAPTION_FOR_TV;
                        }
                    }
                    scopeDeliverables.LoadDataRow(delRow.ItemArray, LoadOption.OverwriteChanges);
                }
                else
                {
                    wbs.deliverableRow deliverableRow = this.scopeDeliverables.FindByid(delRow.id);
                    if (deliverableRow != null)
                    {
                        // The id and source are read before the removal, because a removed row no
                        // longer holds data and reading from it throws.
                        string deliverableId = deliverableRow.id;
                        Enumerations.ScopeItemSource deliverableSource = (Enumerations.ScopeItemSource)deliverableRow.source;
                        this.scopeDeliverables.Rows.Remove(this.scopeDeliverables.FindByid(deliverableId));   
                        //1.While deleting from library and if that deliverable is present in project then 
                        //remove  the deliverable from wbs dataset ,sope deliverable
                        //subtask from ST tv in project 
                        //and librarydataset
                        //2.While deleting from library and if that deliverable is not present in project then     
                        //remove  the deliverable from librarydataset
                        if (deliverableSource == Enumerations.ScopeItemSource.AdhocDeliverableSubtask||isDeletedFromLibrary)
                        {

                            if(subtaskRow != null)
                            {
                                this.scopeSubTasks.Rows.Remove(this.scopeSubTasks.Rows.Find(subtaskRow.id));
                                this.scopeSubTasks.AcceptChanges();
                            }
                            if (this._manager.Wbs_Manager.WBSDS.deliverable.Rows.Count > 0)
                            {
                                this._manager.Wbs_Manager.WBSDS.deliverable.Rows.Remove(this._manager.Wbs_Manager.WBSDS.deliverable.FindByid(deliverableId));
                                this._manager.Wbs_Manager.WBSDS.deliverable.AcceptChanges();
                            }
                        }
                        // Only an explicit library delete removes the deliverable from the user
                        // library. Dropping an AdhocDeliverableSubtask row from scope alone leaves
                        // the library entry in place.
                        if (isDeletedFromLibrary)
                        {
                            this._manager.User_Data_Manager.RemoveAdHocDeliverableInLibrary(deliverableId);

                        }
                    }
                }
                // Calls into the subtask grid with DELIVERABLE_CALLER and isDeletedFromLib false,
                // so the subtask helper neither calls back here nor repeats the library deletion.
                if (subtaskRow != null && caller != SUBTASK_CALLER)
                {
                    ManageScopeSubTaskGrid(subtaskRow.id,(Enumerations.ScopeItemSource)subtaskRow.source, shouldAdd, DELIVERABLE_CALLER,string.Empty,false);
                }
                return "";
            }

            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Works in two passes. It first collects the ids of tasks whose service_Id matches, then
        /// collects every subtask whose task_id_copy or task_Id, when not null, is one of those
        /// ids. For example, if service S1 owns tasks T1 and T2, a subtask with task_id_copy T2 is
        /// included, and so is one with a null copy and task_Id T1.
        /// </summary>
        private List<string> GetSubTaskAssociatedWithservice(string serviceId)
        {
            List<string> subTaskIds = new List<string>();
            List<string> taskIds = new List<string>();
            try
            {
                foreach (wbs.taskRow taskrow in this._manager.Wbs_Manager.WBSDS.task)
                {
                    if (taskrow.service_Id == serviceId)
                    {
                        taskIds.Add(taskrow.id);
                    }
                }
                foreach (wbs.subtaskRow subtask in this._manager.Wbs_Manager.WBSDS.subtask)
                {
                    if (!subtask.Istask_id_copyNull() && taskIds.Contains(subtask.task_id_copy))
                    {
                        subTaskIds.Add(subtask.id);
                    }
                    else if (!subtask.Istask_IdNull() && taskIds.Contains(subtask.task_Id))
                    {
                        subTaskIds.Add(subtask.id);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return subTaskIds;

        }
        #endregion
        #endregion
    }
}
