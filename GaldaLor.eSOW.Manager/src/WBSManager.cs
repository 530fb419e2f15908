/*
 * Builds and serves an in-memory work breakdown catalogue of tasks, subtasks and deliverables,
 * loaded either from the database loader or from an encrypted XML file at WBS_FILE_PATH. GetWBS
 * produces a typed dataset, merges in the ad-hoc library subtasks and deliverables from the
 * manager's user data, and precomputes subtask totals; WBSDS and WBSSeedDS each cache the result
 * of their own GetWBS call. A separate XmlDocument copy (WBSXMLDoc) keeps the element nesting,
 * which FindSubTasks walks to name each subtask's parent levels before looking the rows up in
 * WBSDS. The filter helpers run DataTable.Select over WBSDS, and the save methods re-encrypt the
 * whole dataset and overwrite the file.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Xml;
using System.Xml.XPath;
using System.Data;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.DataAccessComponent;
using GaldaLor.eSOW.Library;
using Enumerations = GaldaLor.eSOW.Library.Enumerations;


namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// Each lazy property below loads on first read and caches the result; assigning null through a
    /// setter makes the next read load again.
    /// </summary>
    public class WBSManager
    {

        /// <summary>
        /// Supplies the ad-hoc library data and file path used by GetWBS, FindSubTasks and
        /// AdhocZeroLevelTextXml; the parameterless constructor leaves it null, so those members
        /// need the other constructor.
        /// </summary>
        private ManagerClass _manager;
        /// <summary>
        /// Backing field for WBSDS; SaveWbsTask and SaveWbsDeliverable read this field directly, so
        /// WBSDS must have been read or assigned before saving.
        /// </summary>
        private wbs dsWBS;//a copy of wbs.xml
        /// <summary>
        /// Backing field for WBSSeedDS, filled by a separate GetWBS call, so it is a different
        /// dataset object from dsWBS.
        /// </summary>
        private wbs dsWBSSeed;
        /// <summary>
        /// Backing field for WBSXMLDoc, holding the element hierarchy that the typed dataset does
        /// not expose as nesting.
        /// </summary>
        private XmlDocument xmlWBS;//a copy of wbs.xml
        private readonly String ID_WBS_XML_NODE="id";
        private readonly String NAME_WBS_XML_NODE="name";
        /// <summary>
        /// Backing field for AdHocSubTaskDT.
        /// </summary>
        private wbs.subtaskDataTable dtAdhocSubTask;

        public WBSManager()
        {
        }

        public WBSManager( ManagerClass manager)
        {
            _manager = manager;
        }


        /// <summary>
        /// Returns a new Common instance on every read.
        /// </summary>
        public GaldaLor.eSOW.Library.Common oCommon
        {
            get
            {
                return new Common();
            }
        }

        public string ADHOC_DEL_CATEGORY_CAPTION_FOR_TV
        {
            get
            {
                return GaldaLor.eSOW.Manager.Properties.Resource.ADHOC_DEL_CATEGORY_CAPTION_FOR_TV;
            }
        }

        public string WBS_DEL_CATEGORY_CAPTION_FOR_TV
        {
            get
            {
                return GaldaLor.eSOW.Manager.Properties.Resource.WBS_DEL_CATEGORY_CAPTION_FOR_TV;
            }
        }

        /// <summary>
        /// Combines the application base path with the configured relative file path on every read;
        /// both loading and saving use it.
        /// </summary>
        public string WBS_FILE_PATH
        {
            get
            {
                return Common.GetBasePath+ GaldaLor.eSOW.Manager.Properties.FilePath.WBS_FILE_PATH;
            }
        }

        /// <summary>
        /// Loads the full catalogue through GetWBS on first read, including the merged ad-hoc
        /// library rows, and then returns the same cached dataset, so rows returned by the Get…Rows
        /// methods are live rows of it.
        /// </summary>
        public wbs WBSDS
        {
            get
            {
                if (dsWBS == null)
                {
                    dsWBS = new wbs();
                    dsWBS = GetWBS();
                }
                return dsWBS;

            }
            set
            {
                this.dsWBS = value;
            }
        }

        /// <summary>
        /// Makes its own GetWBS call on first read, so changes made through WBSDS rows are not made
        /// on this dataset's rows.
        /// </summary>
        public wbs WBSSeedDS
        {
            get
            {
                if (dsWBSSeed == null)
                {
                    dsWBSSeed = new wbs();
                    dsWBSSeed = GetWBS();
                }
                return dsWBSSeed;

            }

        }

        /// <summary>
        /// Parses the same source as GetWBS into an XmlDocument, but without the ad-hoc library
        /// merge, so only catalogue elements appear in the tree FindSubTasks walks.
        /// </summary>
        public XmlDocument WBSXMLDoc
        {
            get
            {
                if (xmlWBS == null)
                {
                    try
                    {
                        XmlDocument loadedDoc = new System.Xml.XmlDocument();
                        // In database mode the loaded dataset is serialised with GetXml and
                        // reparsed; a null result leaves the document empty.
                        if (Common.projectSource == Enumerations.ProjectSource.DB)
                        {
                            wbs wbsDS= eSOW.DataAccessComponent.ResourceLoader.LoadWBSDataManagerBasics();
                            if (wbsDS != null)
                            {
                                loadedDoc.LoadXml(wbsDS.GetXml());
                            }
                        }
                        else if (Common.projectSource == Enumerations.ProjectSource.XML)
                        {
                              String decText = EncryptDecrypt.DecryptFile(WBS_FILE_PATH);
                                // The decrypted text is turned back into UTF-16 bytes so
                                // XmlDocument.Load can read it from a stream.
                                byte[] byteArray = Encoding.Unicode.GetBytes(decText);
                                MemoryStream stream = new MemoryStream(byteArray);
                            using (stream)
                            {
                                     loadedDoc.Load(stream);
                            }
                        }
                        xmlWBS = loadedDoc;



                    }
                    catch (XmlException ex)
                    {
                        // Each I/O or parsing failure below is rethrown as a plain Exception whose
                        // message names the file path, with the original kept as the inner
                        // exception.
                        throw new Exception("Xml (" +  WBS_FILE_PATH + ") is invalid", ex);
                    }
                    catch (ArgumentNullException ex)
                    {
                        throw new Exception("Xml (" +  WBS_FILE_PATH + ") not found.", ex);
                    }
                    catch (ArgumentException ex)
                    {
                        throw new Exception("Invalid file path (" + WBS_FILE_PATH+ ") ", ex);
                    }
                    catch (PathTooLongException ex)
                    {
                        throw new Exception("File path (" +  WBS_FILE_PATH + ") is too long.", ex);
                    }
                    catch (DirectoryNotFoundException ex)
                    {
                        throw new Exception("Directory path (" +  WBS_FILE_PATH + ") doesnot exits.", ex);
                    }
                    catch (FileNotFoundException ex)
                    {
                        throw new Exception("File (" + WBS_FILE_PATH + ") not found.", ex);
                    }
                    catch (IOException ex)
                    {
                        throw new Exception("Directory path (" + WBS_FILE_PATH + ") doesnot exits.", ex);
                    }
                    catch (UnauthorizedAccessException ex)
                    {
                        throw new Exception("No permission to access file/directory path (" + WBS_FILE_PATH + ").", ex);
                    }
                    catch (NotSupportedException ex)
                    {
                        throw new Exception("File path (" + WBS_FILE_PATH + ") is not supported.", ex);
                    }
                    catch (System.Security.SecurityException ex)
                    {
                        throw new Exception("No permission to access file/directory path (" +  WBS_FILE_PATH + ").", ex);
                    }
                    catch (Exception ex)
                    {
                        throw ex;
                    }
                }
                return xmlWBS;
            }
            set
            {
                this.xmlWBS = value;
            }

        }
        /// <summary>
        /// Retutn Ad-Hoc Custom Subask List 
        /// </summary>
        public wbs.subtaskDataTable AdHocSubTaskDT
        {
            get
            {
                if (this.dtAdhocSubTask == null)
                {
                    this.dtAdhocSubTask = new wbs.subtaskDataTable();
                    dtAdhocSubTask = _manager.User_Data_Manager.AdHocLibrarySubTaskDS;
                    dtAdhocSubTask.sourceColumn.DefaultValue = Enumerations.ScopeItemSource.AdHocSubTask;
                }

                return dtAdhocSubTask;
            }
            set
            {
                this.dtAdhocSubTask = value;
            }
        }

        /// <summary>
        /// Escapes a value for use inside a LIKE pattern of a DataTable filter
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        private static String EscapeLikeValue(String value)
        {
            // Brackets the LIKE wildcard and bracket characters and doubles single quotes; for
            // example, 50% [draft]'s becomes 50[%] [[]draft[]]''s, and null yields an empty
            // string.
            StringBuilder sb = new StringBuilder();
            foreach (char ch in value ?? "")
            {
                if (ch == '[' || ch == ']' || ch == '*' || ch == '%')
                {
                    sb.Append('[').Append(ch).Append(']');
                }
                else if (ch == '\'')
                {
                    sb.Append("''");
                }
                else
                {
                    sb.Append(ch);
                }
            }
            return sb.ToString();
        }

        ///// <summary>
        ///// return subtask by source
        ///// </summary>
        ///// <param name="source"></param>
        ///// <returns></returns>
        public wbs.subtaskDataTable GetSubTaskTable(Enumerations.ScopeItemSource source)
        {
            try
            {
                wbs.subtaskDataTable dtSubTask = new wbs.subtaskDataTable();

                wbs.subtaskRow[] SubTaskRowList;
                // Select with a filter returns current rows only (not deleted ones); LoadDataRow
                // with true adds each copy to the new table as Unchanged, so the result is a
                // detached table and edits to it do not reach WBSDS.
                SubTaskRowList = (wbs.subtaskRow[])WBSDS.subtask.Select("source=" + Convert.ToInt32(source));

                foreach (wbs.subtaskRow oSubTaskRow in SubTaskRowList)
                {
                    dtSubTask.LoadDataRow(oSubTaskRow.ItemArray, true);
                }
                return dtSubTask;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Return subtask rows by source
        /// </summary>
        /// <param name="source"></param>
        /// <returns></returns>
        public List<wbs.subtaskRow> GetSubTaskRows(Enumerations.ScopeItemSource source, String searchText)
        {
            try
            {
                String filter = "";
                // A null searchText also passes this test; EscapeLikeValue turns it into an empty
                // string, giving name like '%%', which matches every row with a non-null name.
                if (searchText != "")
                {
                    // For searchText pump the final filter is name like '%pump%' and source=
                    // followed by the enum's integer value.
                    filter= "name like '%" + EscapeLikeValue(searchText) + "%' and ";
                }
                filter = filter + "source=" + Convert.ToInt32(source);
                
                wbs.subtaskRow[] SubTaskRowList;
                // Unlike GetSubTaskTable, the rows returned are the live rows of WBSDS, so edits
                // to them change the cached catalogue.
                SubTaskRowList = (wbs.subtaskRow[])WBSDS.subtask.Select(filter);
                List<wbs.subtaskRow> lstSubTaskRow = new List<wbs.subtaskRow>();
                foreach (wbs.subtaskRow oSubTaskRow in SubTaskRowList)
                {
                    lstSubTaskRow.Add(oSubTaskRow);
                }
                return lstSubTaskRow;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Return subtask rows by source
        /// </summary>
        /// <param name="source"></param>
        /// <returns></returns>
        public List<wbs.subtaskRow> GetSubTaskRows(Enumerations.ScopeItemSource source)
        {
            // An empty search text adds no name clause, so every current subtask with the given
            // source is returned.
            return GetSubTaskRows(source, "");
        }


        /// <summary>
        /// return deliverable by source
        /// </summary>
        /// <param name="source"></param>
        /// <returns></returns>
        public wbs.deliverableDataTable GetDeliverableTable(Enumerations.ScopeItemSource source)
        {
            try
            {
                wbs.deliverableDataTable dtDeliverable = new wbs.deliverableDataTable();

                wbs.deliverableRow[] DelverableRowList;
                // Same copying approach as GetSubTaskTable: the returned deliverable table holds
                // Unchanged copies detached from WBSDS.
                DelverableRowList = (wbs.deliverableRow[])WBSDS.deliverable.Select("source=" + Convert.ToInt32(source));

                foreach (wbs.deliverableRow rowDeliverableRow in DelverableRowList)
                {
                    dtDeliverable.LoadDataRow(rowDeliverableRow.ItemArray, true);
                }
                return dtDeliverable;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// return list of deliverable rows by type
        /// </summary>
        /// <param name="source"></param>
        /// <returns></returns>
        public List<wbs.deliverableRow> GetDeliverableRows(Enumerations.ScopeItemSource source, String searchText)
        {
            try
            {
                String filter = "";
                if (searchText != "")
                {
                    String escapedText = EscapeLikeValue(searchText);
                    // The escaped text is matched against both name and category; for searchText
                    // pipe the filter begins ( name like '%pipe%' or category like '%pipe%') and
                    // before the source clause.
                    filter = " ( name like '%"+escapedText+"%' or category like '%"+escapedText+"%') and ";

                }

                filter = filter + "source=" + Convert.ToInt32(source);
                List<wbs.deliverableRow> oDL = new List<wbs.deliverableRow>();
                wbs.deliverableRow[] DeliverableRowList;
                DeliverableRowList = (wbs.deliverableRow[])WBSDS.deliverable.Select(filter);
                foreach (wbs.deliverableRow drRow in DeliverableRowList)
                {
                    oDL.Add(drRow);
                }

                return oDL;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// return list of deliverable rows by type
        /// </summary>
        /// <param name="source"></param>
        /// <returns></returns>
        public List<wbs.deliverableRow> GetDeliverableRows(Enumerations.ScopeItemSource source)
        {
            return GetDeliverableRows(source, "");
        }


        public wbs GetWBS()
        {
            try
            {

                // Builds a fresh dataset on each call; the database branch replaces it with the
                // loader's dataset, while the file branch decrypts WBS_FILE_PATH and reads it with
                // ReadXml.
                wbs dsWBS = new wbs();
                if (Common.projectSource == Enumerations.ProjectSource.DB)
                {
                   dsWBS= eSOW.DataAccessComponent.ResourceLoader.LoadWBSDataManagerBasics();
                }
                else{
                    String decText = EncryptDecrypt.DecryptFile(WBS_FILE_PATH);
                    byte[] byteArray = Encoding.Unicode.GetBytes(decText);
                    MemoryStream stream = new MemoryStream(byteArray);
                    using (stream)
                    {
                        dsWBS.ReadXml(stream);
                    }
                }


                /*change Ad-Hoc delivrale source from fixeddel to adhocdel*/
                foreach (wbs.deliverableRow drWBS in dsWBS.deliverable.Rows)
                {
                    // This runs before the library merge, so only catalogue deliverables are
                    // relabelled and merged library deliverables keep the source they already
                    // carry.
                    drWBS.source =(int) Enumerations.ScopeItemSource.AdHocDel;
                }


                // Merge matches rows by primary key, and with preserveChanges true the existing
                // rows keep their current values when a library row has the same id.
                dsWBS.subtask.Merge(_manager.User_Data_Manager.AdHocLibrarySubTaskDS, true);
                dsWBS.deliverable.Merge(_manager.User_Data_Manager.AdHocLibraryDeliverableDT, true);

                foreach (wbs.subtaskRow oSubTaskRow in dsWBS.subtask.Rows)
                {
                    // Deleted rows are skipped because reading their column values throws
                    // DeletedRowInaccessibleException.
                    if (oSubTaskRow != null && oSubTaskRow.RowState != DataRowState.Deleted)
                    {
                        var multiplier = oSubTaskRow.multiplier;
                        if (!oSubTaskRow.Istask_IdNull())
                        {
                            // The copy of task_Id is what FindSubTasks later writes back into
                            // task_Id for library subtasks.
                            oSubTaskRow.task_id_copy = oSubTaskRow.task_Id;
                        }
                        // The total is hours times multiplier; for example, loe_constant_hours 4
                        // and multiplier 2.5 give a total of 10.
                        oSubTaskRow.total = Convert.ToDouble(oSubTaskRow.loe_constant_hours) * Convert.ToDouble(oSubTaskRow.multiplier);
                    }
                }

                //This is a bug fix for the situation where an assigned role for subtask has been deleted, in which case the incremental change of role from role to role1 will not get stored as dataset relation will throw a constraint exception
                foreach (wbs.subtaskRow oSubTaskRow in dsWBS.subtask.Rows)
                {
                    if (oSubTaskRow != null && oSubTaskRow.RowState != DataRowState.Deleted)
                    {
                        if (!oSubTaskRow.Istask_IdNull())
                        {
                            oSubTaskRow.task_id_copy = oSubTaskRow.task_Id;
                        }
                    }
                }

                return dsWBS;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Return all wbs subtask parents satisfying the search condition
        /// </summary>
        /// <param name="Id"></param>
        /// <param name="searchText"></param>
        /// <returns></returns>
        public List<wbs.subtaskRow> FindSubTasks(string Id, string searchText)
        {
            try
            {

                List<String> parentList = new List<String>();

                List<wbs.subtaskRow> lstSubTask = new List<wbs.subtaskRow>();
                // The XML tree supplies parent and grandparent names, while the matching rows and
                // their values come from WBSDS, keyed by the same id text.
                System.Xml.XmlDocument xDoc = WBSXMLDoc;

                // Finds the first element anywhere whose id child equals Id; if nothing matches,
                // xNode is null and the next line throws, which the outer catch rethrows.
                XmlNode xNode = xDoc.DocumentElement.SelectSingleNode("//*[id='" + Id + "']");
                // Collects subtask id elements below the found node, plus its own id when the node
                // is itself a subtask, so both a parent node and a single subtask are handled.
                XmlNodeList xNodeList = xNode.SelectNodes(".//subtask/id | self::subtask/id");

                foreach (XmlNode item in xNodeList)
                {
                    int subtaskID = Convert.ToInt32(item.InnerText);
                    // The id's parent is the subtask element, so ParentNode.ParentNode is the
                    // level directly above the subtask, and one step higher gives the level above
                    // that.
                    string tasklvlname = item.ParentNode.ParentNode.SelectSingleNode(NAME_WBS_XML_NODE).InnerText;
                    string objectivelvlname = item.ParentNode.ParentNode.ParentNode.SelectSingleNode(NAME_WBS_XML_NODE).InnerText;
                    wbs.subtaskRow oSubtask = WBSDS.subtask.FindByid(subtaskID.ToString());

                    if (oSubtask != null)
                    {
                        // The match is case-insensitive and hits either the parent level's name or
                        // the subtask name; an empty searchText matches every row, while a null
                        // one throws from IndexOf.
                        if (tasklvlname.IndexOf(searchText, StringComparison.CurrentCultureIgnoreCase) > -1 || oSubtask.name.IndexOf(searchText, StringComparison.CurrentCultureIgnoreCase) > -1 || searchText == "")
                        {
                            oSubtask.task_name = tasklvlname;
                            // The group has the form of the higher name, a colon, a space and then
                            // the parent name; for example, Design: Survey.
                            oSubtask.group = objectivelvlname + ": " + tasklvlname;
                            // The groups recorded here decide which library subtasks are added in
                            // the next step.
                            parentList.Add(oSubtask.group);
                            lstSubTask.Add(oSubtask);
                        }

                    }
                }

                try
                {
                    // An exception anywhere in this block is caught inside it, so the subtasks
                    // already found from the tree are still returned.
                    wbs.subtaskRow[] oLibSubTask = _manager.User_Data_Manager.GetAllAdHocLibrarySubTask();

                    foreach (wbs.subtaskRow oSubTask in oLibSubTask)
                    {

                        // Only library-sourced subtasks whose group equals one of the groups
                        // collected above are added, and only when WBSDS also holds a row with the
                        // same id.
                        if (oSubTask.source == Convert.ToInt32(Enumerations.ScopeItemSource.AdHocLibrary) && parentList.Contains(oSubTask.group))
                        {
                            wbs.subtaskRow addToList = WBSDS.subtask.FindByid(oSubTask.id);
                            if (addToList != null)
                            {

                                // Restores task_Id from the copy taken in GetWBS before the row is
                                // returned.
                                addToList.task_Id = addToList.task_id_copy;
                                lstSubTask.Add(addToList);

                            }
                        }
                    }
                }
                catch (Exception ex)
                {

                }

                return lstSubTask;

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }



        public wbs.deliverableDataTable WBSDeliverableDT
        {
            get
            {
                // Returns the live deliverable table of WBSDS, loading the catalogue on first use.
                return WBSDS.deliverable;
            }
        }




        public wbs.deliverableRow FindWDeliverable(string id)
        {
            // FindByid searches the primary key and returns null when no row has that id.
            return WBSDeliverableDT.FindByid(id);
        }

        public wbs.deliverableRow[] GetAllWBSDeliverables()
        {
            try
            {
                wbs.deliverableRow[] drList;

                // An empty filter selects every current row, which excludes deleted ones.
                drList = (wbs.deliverableRow[])WBSDeliverableDT.Select("");


                return drList;
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// update a task in wbs
        /// </summary>
        /// <param name="taskRow"></param>
        /// <returns></returns>

        public bool SaveWbsTask(wbs.taskRow taskRow)
        {

            try
            {

                bool isWriteSuccess = false;


                // Reads the dsWBS field directly rather than WBSDS, so a catalogue must already be
                // loaded or assigned, and saving happens only when the task id is present.
                wbs.taskRow foundTaskRow = dsWBS.task.FindByid(taskRow.id);

                if (foundTaskRow != null)
                {

                    dsWBS.task.LoadDataRow(foundTaskRow.ItemArray, LoadOption.OverwriteChanges);
                    // The full subtask table is copied before it is cleared, because it is
                    // restored after the write.
                    wbs.subtaskDataTable dtPoolSubtasks = (wbs.subtaskDataTable)dsWBS.subtask.Copy();
                    wbs.subtaskDataTable dtLBE = new wbs.subtaskDataTable();

                    // Keeps subtask rows whose source equals the integer value of the TaskLevel
                    // component level; the quoted value is converted to the column's type by the
                    // filter engine.
                    string sRelationExpr = "source='" + Convert.ToInt32(Enumerations.WBSComponentLevel.TaskLevel) + "'";
                    wbs.subtaskRow[] foundSubTaskLBERows = (wbs.subtaskRow[])dsWBS.subtask.Select(sRelationExpr);

                    if (foundSubTaskLBERows != null)
                    {
                        if (foundSubTaskLBERows.Length > 0)
                        {
                            for (int intSubTask = 0; intSubTask <= foundSubTaskLBERows.Length - 1; intSubTask++)
                            {
                                dtLBE.ImportRow(foundSubTaskLBERows[intSubTask]);
                            }


                            // The subtask table is reduced to just the selected rows while the
                            // file is written, so other subtask rows, including merged library
                            // rows, are not written to the file; nothing is written when no row
                            // matches.
                            try
                            {
                            dsWBS.subtask.Rows.Clear();
                            dsWBS.subtask.Merge(dtLBE);
                            dsWBS.subtask.AcceptChanges();



                            using (MemoryStream oMemoryStream = new MemoryStream())
                            {
                                // The whole dataset is serialised as XML into memory, read back as
                                // text, encrypted and written over WBS_FILE_PATH.
                                dsWBS.WriteXml(oMemoryStream);
                                oMemoryStream.Seek(0, SeekOrigin.Begin);
                                using (StreamReader oStreamReader = new StreamReader(oMemoryStream))
                                {
                                    String sXMLToSave = oStreamReader.ReadToEnd();
                                    sXMLToSave = EncryptDecrypt.Encrypt(sXMLToSave);
                                    System.IO.File.WriteAllText(WBS_FILE_PATH, sXMLToSave);
                                }
                            }
                            isWriteSuccess = true;
                            }
                            finally
                            {
                            // Puts back the copied full subtask pool so the in-memory catalogue is
                            // the same after the save as before it.
                            dsWBS.subtask.Rows.Clear();
                            dsWBS.subtask.Merge(dtPoolSubtasks);
                            dsWBS.subtask.AcceptChanges();
                            }


                        }
                    }


                }
                return isWriteSuccess;

            }
            catch (Exception ex)
            {
                throw ex;
            }


        }


        public bool SaveWbsDeliverable(wbs.deliverableRow delRow)
        {
            try
            {
                bool isWriteSuccess = false;
                // Uses the dsWBS field directly like SaveWbsTask, and writes only when a
                // deliverable with that id exists.
                wbs.deliverableRow foundDeliverableRow = dsWBS.deliverable.FindByid(delRow.id);
                if (foundDeliverableRow != null)
                {
                    dsWBS.deliverable.LoadDataRow(foundDeliverableRow.ItemArray, LoadOption.OverwriteChanges);

                    using (MemoryStream oMemoryStream = new MemoryStream())
                    {
                        // Unlike SaveWbsTask, the dataset is written as it stands, with no
                        // filtering of the subtask table.
                        dsWBS.WriteXml(oMemoryStream);
                        oMemoryStream.Seek(0, SeekOrigin.Begin);
                        using (StreamReader oStreamReader = new StreamReader(oMemoryStream))
                        {
                            String sXMLToSave = oStreamReader.ReadToEnd();
                            sXMLToSave = EncryptDecrypt.Encrypt(sXMLToSave);
                            System.IO.File.WriteAllText(WBS_FILE_PATH, sXMLToSave);
                        }
                    }
                    isWriteSuccess = true;
                }
                return isWriteSuccess;

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        private XmlDocument xDocZeroLevelText;
        /// <summary>
        /// Decrypts the ad-hoc subtask file named by the user data manager on first read and caches
        /// the parsed document.
        /// </summary>
        public XmlDocument AdhocZeroLevelTextXml
        {
            get
            {
                if (xDocZeroLevelText == null)
                {

                    try
                    {
                        xDocZeroLevelText = new System.Xml.XmlDocument();

                        String decText = EncryptDecrypt.DecryptFile(_manager.User_Data_Manager.ADHOC_SUBTASK_FILE_PATH);
                        // The decrypted text is turned back into UTF-16 bytes so
                        // XmlDocument.Load can read it from a stream.
                        byte[] byteArray = Encoding.Unicode.GetBytes(decText);

                        MemoryStream stream = new MemoryStream(byteArray);
                        using (stream)
                        {
                            xDocZeroLevelText.Load(stream);
                        }




                    }

                    catch (Exception ex)
                    {
                        throw ex;
                    }

                }
                return xDocZeroLevelText;
            }
            set
            {
                this.xDocZeroLevelText = value;
            }

        }


    }

    /// <summary>
    /// Pairs an item id with its scope-item source, so one value identifies both the row and the
    /// table group it came from.
    /// </summary>
    public struct TreviewAttributes
    {
        public string id;
        public Enumerations.ScopeItemSource ItemSource;
    }
}
