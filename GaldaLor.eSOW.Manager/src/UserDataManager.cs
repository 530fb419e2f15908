/*
 * Keeps the ad-hoc subtask and deliverable library in two local files and gives it out as typed
 * tables. Each path property makes sure its file exists. Each table is loaded lazily on first use
 * by decrypting its file and parsing the XML, then cached until the setter replaces it. Find, list
 * and save calls all go through those cached tables, and every save or deliverable removal
 * rewrites the whole file from the table. Removing a subtask instead reads the file into a fresh
 * table and then drops the row from the cache as well.
 */
using System;
using System.IO;
using System.Data;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Library.Enumerations;
using System.Text;

using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW.Manager
{
    public class UserDataManager
    {
        /// <summary>
        /// Cached subtask library; null until AdHocLibrarySubTaskDS first loads it.
        /// </summary>
        private GaldaLor.eSOW.Schema.wbs.subtaskDataTable dsAdhocLibrarySubTask;
        /// <summary>
        /// Cached deliverable library; null until AdHocLibraryDeliverableDT first loads it.
        /// </summary>
        private GaldaLor.eSOW.Schema.wbs.deliverableDataTable dsAdhocLibraryDeliverable;

        /// <summary>
        /// To Get Adhoc SubTask File Path.
        /// </summary>
        public String ADHOC_SUBTASK_FILE_PATH
        {
            get
            {
                string _strBasePath = GaldaLor.eSOW.Library.Common.GetLocalPath + GaldaLor.eSOW.Manager.Properties.FilePath.ADHOCTASK_FILE_PATH;

                // OpenOrCreate creates a zero-length file when none exists, and the streams are
                // closed at once. Every read of this property therefore leaves the file in place,
                // and an existing file is not touched.
                if (!File.Exists(_strBasePath))
                {
                    FileStream _fs = new FileStream(_strBasePath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
                    StreamReader _sr = new StreamReader(_fs);
                    _sr.Close();
                    _fs.Close();
                }
                return _strBasePath;
            }

        }

        /// <summary>
        /// To Get Adhoc Deliverable File Path
        /// </summary>
        public String ADHOC_DELIIVERABLE_FILE_PATH
        {
            get
            {
                string _strBasePath = GaldaLor.eSOW.Library.Common.GetLocalPath + GaldaLor.eSOW.Manager.Properties.FilePath.ADHOCDELIVERABLE_FILE_PATH;

                // Same create-if-missing step as the subtask path.
                if (!File.Exists(_strBasePath))
                {
                    FileStream _fs = new FileStream(_strBasePath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite);
                    StreamReader _sr = new StreamReader(_fs);
                    _sr.Close();
                    _fs.Close();
                }
                return _strBasePath;
            }
        }


        public string ADHOC_DELIVERABLE_PARENT_NODE_NAME = "AdHoc Deliverables";
        private ManagerClass _manager;

        public UserDataManager()
        { 

        }

        public UserDataManager(ManagerClass manager)
        {
            _manager = manager;
        }

        #region "Method: To Save/Delete/Find Adhoc Deliverable And SubTask From LibraryDataBase File."


        GaldaLor.eSOW.Schema.wbs.subtaskDataTable GetAdHocSubTaskDS()
        {
            // Assigns the cached field directly, so calling this reloads from disk and drops any
            // rows not yet written.
            dsAdhocLibrarySubTask = new GaldaLor.eSOW.Schema.wbs.subtaskDataTable();
            string s = EncryptDecrypt.DecryptFile(this.ADHOC_SUBTASK_FILE_PATH);
            // An empty decrypted string means nothing is stored, and the empty table is returned.
            if (s != "")
            {
                // Encoding.UTF8 keeps every character, so the XML is parsed from the full text.
                byte[] byteArray = Encoding.UTF8.GetBytes(s);     
                MemoryStream Rfilestream = new MemoryStream(byteArray);        
                using (Rfilestream)
                {
                    dsAdhocLibrarySubTask.ReadXml(Rfilestream);
                }              
                // Set after ReadXml, so this default applies only to rows added later without a
                // source. Loaded rows keep their own source unless the loop below changes it.
                dsAdhocLibrarySubTask.sourceColumn.DefaultValue  = ScopeItemSource.Adhoc;
                foreach (GaldaLor.eSOW.Schema.wbs.subtaskRow subTaskRow in dsAdhocLibrarySubTask.Rows)
                {
                    // Only rows whose isZeroLevel text is "false", ignoring case and surrounding
                    // spaces, are forced to Adhoc. A null value, "true" or any other text leaves
                    // the stored source.
                    if (!subTaskRow.IsisZeroLevelNull() && (subTaskRow.isZeroLevel.Trim().ToLower() == "false"))
                        subTaskRow.source = Convert.ToInt32(ScopeItemSource.Adhoc);                   
                }
                
            }
            return dsAdhocLibrarySubTask;            

        }
        public GaldaLor.eSOW.Schema.wbs.subtaskDataTable AdHocLibrarySubTaskDS
        {
            get 
            { 
                // Lazy load: the file is read only on the first get after the field is null.
                if(dsAdhocLibrarySubTask == null)
                {
                    dsAdhocLibrarySubTask = new GaldaLor.eSOW.Schema.wbs.subtaskDataTable();
                    dsAdhocLibrarySubTask = GetAdHocSubTaskDS();
                }
                return dsAdhocLibrarySubTask; 
            }
            set { dsAdhocLibrarySubTask = value; }
        }


        public bool SaveAdhocTaskInLibrary(GaldaLor.eSOW.Schema.wbs.subtaskRow adHocSubTask)
        {
            bool _Success = false;
            // FindByid looks the row up by primary key and returns null when it is absent.
            GaldaLor.eSOW.Schema.wbs.subtaskRow adHocSubTaskFind =  AdHocLibrarySubTaskDS.FindByid(adHocSubTask.id);
            if (adHocSubTaskFind == null)
            {
                // Adding the ItemArray creates a new row from copied values, so the incoming row
                // can stay in its own table.
                AdHocLibrarySubTaskDS.Rows.Add(adHocSubTask.ItemArray);
            }
            else
            {
                // LoadDataRow matches on the primary key, and OverwriteChanges replaces both the
                // current and the original values of the existing row.
                AdHocLibrarySubTaskDS.LoadDataRow(adHocSubTask.ItemArray, LoadOption.OverwriteChanges);
            }
            // The whole table is written back, not just this row.
            AdHocLibrarySubTaskDS.WriteXml(this.ADHOC_SUBTASK_FILE_PATH);
            _Success = true;
            return _Success;
        }

        public bool RemoveAdHocSubTaskFromLibrary(GaldaLor.eSOW.Schema.wbs.subtaskRow Row)
        {
            bool _bSuccess = false;
            string _strAdHocSubTasksFilePath = ADHOC_SUBTASK_FILE_PATH;
            // Works on a fresh table read straight from the file; the row is then also dropped
            // from AdHocLibrarySubTaskDS so a later save does not write it back.
            GaldaLor.eSOW.Schema.wbs.subtaskDataTable dsTemp = new GaldaLor.eSOW.Schema.wbs.subtaskDataTable();
            dsTemp.ReadXml(_strAdHocSubTasksFilePath);
            if (dsTemp.Rows.Find(Row.id) != null)
            {
                GaldaLor.eSOW.Schema.wbs.subtaskRow itemRow = dsTemp.FindByid(Row.id);
                // Delete only marks the row; AcceptChanges then removes it, so WriteXml leaves it
                // out.
                itemRow.Delete();
                dsTemp.AcceptChanges();
                dsTemp.WriteXml(_strAdHocSubTasksFilePath);
                GaldaLor.eSOW.Schema.wbs.subtaskRow cachedRow = dsAdhocLibrarySubTask == null ? null : dsAdhocLibrarySubTask.FindByid(Row.id);
                if (cachedRow != null)
                    dsAdhocLibrarySubTask.Rows.Remove(cachedRow);
                 _bSuccess = true;
            }

            return _bSuccess;
        }
    
     

        public bool SaveAdHocDeliverableInLibrary(GaldaLor.eSOW.Schema.wbs.deliverableRow adHocDeliverable)
        {
            bool _Success = false;
            GaldaLor.eSOW.Schema.wbs.deliverableRow adHocDeliverableFind = AdHocLibraryDeliverableDT.FindByid(adHocDeliverable.id);
            if (adHocDeliverableFind == null)
            {
                AdHocLibraryDeliverableDT.Rows.Add(adHocDeliverable.ItemArray);
            }
            else
            {
                AdHocLibraryDeliverableDT.LoadDataRow(adHocDeliverable.ItemArray, LoadOption.OverwriteChanges);
            }
            AdHocLibraryDeliverableDT.WriteXml(this.ADHOC_DELIIVERABLE_FILE_PATH);
            _Success = true;
            return _Success;
        }

        public bool RemoveAdHocDeliverableInLibrary(string adHocDeliverableId)
        {
            string _strAdHocDeliverablesFilePath = ADHOC_DELIIVERABLE_FILE_PATH;
            bool _Success = false;
            // Unlike the subtask removal, this works on the cached table.
            GaldaLor.eSOW.Schema.wbs.deliverableRow deliverableFindRow =AdHocLibraryDeliverableDT.FindByid(adHocDeliverableId);
            if (deliverableFindRow != null)
            {
                // Rows.Remove drops the row at once, and AcceptChanges commits any other pending
                // row states before the write.
                AdHocLibraryDeliverableDT.Rows.Remove(AdHocLibraryDeliverableDT.Rows.Find(deliverableFindRow.id));
                AdHocLibraryDeliverableDT.AcceptChanges();
                AdHocLibraryDeliverableDT.WriteXml(_strAdHocDeliverablesFilePath);
                _Success = true;
            }
            // Runs whether or not the id was found, so the file is rewritten from the cached table
            // either way. Only the return value says whether a row was removed.
            AdHocLibraryDeliverableDT.WriteXml(this.ADHOC_DELIIVERABLE_FILE_PATH);
            return _Success;
        }

        public GaldaLor.eSOW.Schema.wbs.subtaskRow FindAdHocLibrarySubTask(string id)
        {
            // Triggers the lazy load on first use and returns null for an unknown id.
            return AdHocLibrarySubTaskDS.FindByid(id);
        }

        public GaldaLor.eSOW.Schema.wbs.subtaskRow[] GetAllAdHocLibrarySubTask()
        {   
            // An empty filter selects every current row and skips deleted ones.
            GaldaLor.eSOW.Schema.wbs.subtaskRow[] _AdHocSubtasks = (GaldaLor.eSOW.Schema.wbs.subtaskRow[])AdHocLibrarySubTaskDS.Select("");
            
            return _AdHocSubtasks;
        }


        public GaldaLor.eSOW.Schema.wbs.deliverableDataTable AdHocLibraryDeliverableDT
        {
            get 
            {
                if (dsAdhocLibraryDeliverable == null)
                {
                    dsAdhocLibraryDeliverable = new GaldaLor.eSOW.Schema.wbs.deliverableDataTable();
                    string s = EncryptDecrypt.DecryptFile(this.ADHOC_DELIIVERABLE_FILE_PATH);
                    if (s != "")
                    {
                        byte[] byteArray = Encoding.UTF8.GetBytes(s);
                        MemoryStream Rfilestream = new MemoryStream(byteArray);
                        using (Rfilestream)
                        {
                            dsAdhocLibraryDeliverable.ReadXml(Rfilestream);
                        }
                    }

                    // Numbering starts at zero in Select order. With three stored rows, index
                    // becomes 0, 1 and 2, and each row gets category_index -1 and source
                    // AdhocLibrary. This runs only on the first load, so rows saved later keep the
                    // values they arrive with.
                    int _Count = 0;
                    
                    foreach (GaldaLor.eSOW.Schema.wbs.deliverableRow item in (GaldaLor.eSOW.Schema.wbs.deliverableRow[])dsAdhocLibraryDeliverable.Select(""))
                    {                       
                        item.source = Convert.ToInt32(ScopeItemSource.AdhocLibrary);
                        item.category_index = -1;
                        item.index = _Count;
                        _Count++;
                    }

                }
                return dsAdhocLibraryDeliverable; 
            }
            set { dsAdhocLibraryDeliverable = value; }
        }

        public GaldaLor.eSOW.Schema.wbs.deliverableRow FindLibraryDeliverable(string id)
        {
            return AdHocLibraryDeliverableDT.FindByid(id);
        }

        public GaldaLor.eSOW.Schema.wbs.deliverableRow[] GetAllLibraryDeliverables()
        {
            // Returns every current cached deliverable in table order, after the first-load
            // renumbering.
            return (GaldaLor.eSOW.Schema.wbs.deliverableRow[])AdHocLibraryDeliverableDT.Select("");
        }

        #endregion
    }
}
