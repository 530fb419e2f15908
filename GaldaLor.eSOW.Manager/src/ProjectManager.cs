/*
 * Converts a project between its in-memory section managers and a single XML file. The public
 * properties expose each manager's entities or DataTables to XmlSerializer; the DataTable-backed
 * ones are rebuilt as XmlDocuments on every read and loaded into fresh tables on every write.
 * Saving serializes the whole object and passes the XML through RecognizeUpdatedData, which tags
 * subtasks, deliverables, exclusions and assumptions with edit_flag attributes by comparing them
 * with the reference catalogue; the result is optionally encrypted and written to ProjectName.
 * Opening reads that file, always decrypts it and deserializes a new instance. Static helpers
 * manage autosave copies in a temp subfolder and clear file attributes in the XMLFiles folder.
 */
using System;
using System.IO;
using System.Data;
using System.Xml;
using System.Xml.Serialization;
using System.Text;
using System.Xml.Xsl;

using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.DataAccessComponent;


namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// XmlSerializer writes this object as a Project root element. Each public property below
    /// becomes an attribute or child element, and its setter is called when a file is deserialized.
    /// </summary>
    [XmlRootAttribute("Project")]    
    public class ProjectManager
    {        
        /// <summary>
        /// Holds all section managers that the serialized properties read from and write to. It is
        /// excluded from the XML itself, so only the section data is stored.
        /// </summary>
        [XmlIgnore]
        public ManagerClass _manager;

        /// <summary>
        /// Path of the project file. Serialize and Deserialize both use exactly this value, and an
        /// empty string makes them do nothing.
        /// </summary>
        [XmlAttribute("ProjectName")]
        public string ProjectName
        {
            get { return _fileName; }
            set { _fileName = value; }
        }

        /// <summary>
        /// Backed by a static field, so the value is shared by every ProjectManager instance rather
        /// than held per project.
        /// </summary>
        [XmlAttribute("Report")]
        public static string[] Report
        {
            get { return _reports; }
            set { _reports = value; }
        }

        /// <summary>
        /// Used only to log exceptions from the autosave overload of SaveFile.
        /// </summary>
        Common oCommon = new Common();        
        string _fileName = "";
        string FileName="";

        private static string[] _reports;
               
        /// <summary>
        /// Reusable documents that the XML-backed properties reload on every get. A setter replaces
        /// the field with the document it receives.
        /// </summary>
        XmlDocument projectNotes = new XmlDocument();
        XmlDocument projectScopeDoc = new XmlDocument();
        XmlDocument projectDeliverableDoc = new XmlDocument();
        XmlDocument financialExpenseDoc = new XmlDocument();

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor and uses this one when a file is
        /// opened. Each deserialized instance therefore starts with a new ManagerClass, which the
        /// property setters then fill. The null check always passes here because the field has no
        /// initializer.
        /// </summary>
        public ProjectManager()
        {
            if (_manager == null)
            {
                _manager = new ManagerClass();
            }
        }
        /// <summary>
        /// Leaves _manager null, so it must be assigned before any property that reads through it
        /// is used, including during a save.
        /// </summary>
        public ProjectManager(string projectName)
        {
            this.ProjectName = projectName;
        }

        /// <summary>
        /// The properties of an instance built this way read directly from the supplied manager's
        /// live data.
        /// </summary>
        public ProjectManager(string projectName, ManagerClass manager)
        {
            this.ProjectName = projectName;
            this._manager = manager;
        }

        /// <summary>
        /// Entity properties like this one pass straight through to the manager. Saving captures
        /// the manager's current object, and opening replaces it.
        /// </summary>
        [XmlElement("GeneralInformation")]
        public GeneralInformation GeneralInformation
        {
            get { return _manager.General_Information_Manager.GeneralInformation; }
            set { _manager.General_Information_Manager.GeneralInformation = value; }
        }
                
        [XmlElement("MiscInfo")]
        public MiscInfo MiscInfo
        {
            get { return MiscInfoManager.miscInfoEntity; }
            set { MiscInfoManager.miscInfoEntity = value; }
        }

        [XmlElement("ProjectDetails")]
        public ProjectDetails ProjectDetails
        {
            get { return _manager.Project_Details_Manager.ProjectDetails; }
            set { _manager.Project_Details_Manager.ProjectDetails = value; }
        }

        /// <summary>
        /// The getter writes the notes DataTable to XML and loads it into the cached document. The
        /// setter loads a new ProjectNoteDataTable from the document, but only when the root
        /// element has non-blank content. An empty notes element therefore keeps whatever table the
        /// manager already holds.
        /// </summary>
        [XmlElement("ProjectNotes")]
        public XmlDocument ProjectNotes
        {
            get 
            {
                StringWriter writer = new StringWriter();
                _manager.Project_Notes_Manager.ProjectNoteDT.WriteXml(writer, false);
                projectNotes.LoadXml(writer.ToString());
                return projectNotes; 
            }
            set 
            { 
                projectNotes = value;
                if (projectNotes.DocumentElement.InnerXml.Trim().Length > 0)
                {
                    StringReader stringReader = new StringReader(projectNotes.InnerXml);
                    _manager.Project_Notes_Manager.ProjectNoteDT = new ProjectNotes.ProjectNoteDataTable();
                    _manager.Project_Notes_Manager.ProjectNoteDT.ReadXml(stringReader);
                }
            }
        }

        [XmlElement("ProjectExceptions")]
        public ProjectExceptions ProjectExceptions
        {
            get 
            {
                return _manager.Project_Exceptions_Manager.ProjectExceptions; 
            }
            set 
            {
                _manager.Project_Exceptions_Manager.ProjectExceptions = value; 
            }
        }

        [XmlElement("ScopeSubTasks")]        
        public XmlDocument ScopeSubTasks
        {
            get 
            {
                DataTable tempCopy = new DataTable();
                tempCopy.TableName = _manager.Project_Scope_Manager.ScopeSubTaskDT.TableName;

                // The sort is applied to the live table's DefaultView, and ToTable then copies the
                // rows in that order. For example, rows with (task_index 2, index 1) and
                // (task_index 1, index 4) are written with the second one first. The sort stays
                // set on the view after this getter returns.
                _manager.Project_Scope_Manager.ScopeSubTaskDT.DefaultView.Sort = "task_index,index";
                StringWriter writer = new StringWriter();
                _manager.Project_Scope_Manager.ScopeSubTaskDT.DefaultView.ToTable().WriteXml(writer, true);
                projectScopeDoc.LoadXml(writer.ToString());                
                return projectScopeDoc; 
            }
            set
            {
                projectScopeDoc = value;
                if (projectScopeDoc.DocumentElement.InnerXml.Trim().Length > 0)
                {
                    StringReader stringReader = new StringReader(projectScopeDoc.InnerXml);
                    // A new subtaskDataTable replaces the previous one rather than merging into
                    // it, so a loaded project's rows are never mixed with rows already in the
                    // manager.
                    _manager.Project_Scope_Manager.scopeSubTasks = new wbs.subtaskDataTable();
                    _manager.Project_Scope_Manager.scopeSubTasks.ReadXml(stringReader);

                    // After loading, each row whose task_id_copy is present gets that value copied
                    // into task_Id. Rows where task_id_copy is null keep the task_Id read from the
                    // file.
                    foreach (wbs.subtaskRow subtask in _manager.Project_Scope_Manager.scopeSubTasks.Rows)
                    {
                        if (!subtask.Istask_id_copyNull())
                        {
                            subtask.task_Id = subtask.task_id_copy;                            
                        }
                    }                
                }
            }
        }
        


        [XmlElement("ScopeDeliverables")]
        public XmlDocument ScopeDeliverable
        {
            get 
            {
                // Deliverables are written ordered by category_index and then index, again by
                // leaving the sort on the live DefaultView and copying the view with ToTable.
                _manager.Project_Scope_Manager.scopeDeliverables.DefaultView.Sort = "category_index, index";
                StringWriter writer = new StringWriter();
                _manager.Project_Scope_Manager.scopeDeliverables.DefaultView.ToTable().WriteXml(writer, false);
                projectDeliverableDoc.LoadXml(writer.ToString());                
                return projectDeliverableDoc; 
            }
            set
            {
                projectDeliverableDoc = value;
                if (projectDeliverableDoc.DocumentElement.InnerXml.Trim().Length > 0)
                {
                    StringReader stringReader = new StringReader(projectDeliverableDoc.InnerXml);
                    // As with subtasks, the deliverable table is replaced wholesale, and only when
                    // the element has content.
                    _manager.Project_Scope_Manager.scopeDeliverables = new wbs.deliverableDataTable();
                    _manager.Project_Scope_Manager.scopeDeliverables.ReadXml(stringReader);                    
                }
            }
        }


        [XmlElement("Financial")]
        public Financial Financial
        {
            get { return _manager.Financial_Manager.financial; }
            set { _manager.Financial_Manager.financial = value; }
        }

        /// <summary>
        /// Writes the whole FinancialInfo data set, including its expense and labour cost tables,
        /// as one element.
        /// </summary>
        [XmlElement("FinancialInfo")]
        public XmlDocument FinancialInfo
        {
            get 
            {
                _manager.Financial_Manager.FinancialInfo.projectexpense.DefaultView.Sort = "id";
                StringWriter writer = new StringWriter();
                _manager.Financial_Manager.FinancialInfo.WriteXml(writer);
                financialExpenseDoc.LoadXml(writer.ToString());                
                return financialExpenseDoc; 
            }
            set
            {
                financialExpenseDoc = value;
                if (financialExpenseDoc.DocumentElement.InnerXml.Trim().Length > 0)
                {
                    StringReader stringReader = new StringReader(financialExpenseDoc.InnerXml);
                    // ReadXml adds rows to the existing tables of the FinancialInfo set, so the
                    // expense and labour cost rows are cleared first. Without this, rows already
                    // held by the manager would remain alongside the loaded ones.
                    _manager.Financial_Manager.FinancialInfo.projectexpense.Rows.Clear();
                    _manager.Financial_Manager.FinancialInfo.projectlabourcost.Rows.Clear();
                    _manager.Financial_Manager.FinancialInfo.ReadXml(stringReader);   
                }
            }
        }

        /// <summary>
        /// Full path built from the application base path and the configured relative path for the
        /// portfolio XML.
        /// </summary>
        public static string GENERATE_MYPORTFOLIO_XML
        {
            get { return Common.GetBasePath + Properties.FilePath.GENERATE_MYPORTFOLIO_XML; }
        }

        /// <summary>
        /// Writes the project to ProjectName with edit flags added. It returns the flagged XML as
        /// it was before encryption, whatever doEncrypt is.
        /// </summary>
        public string SaveFile(bool doEncrypt)
        {
            return Serialize(doEncrypt);
        }

        /// <summary>
        /// Returns a new instance built from the file at ProjectName; this instance is not changed.
        /// </summary>
        public ProjectManager OpenFile()
        {
            return Deserialize();
        }

        /// <summary>
        /// Decrypts a catalogue file into a string and re-encodes it as UTF-16 bytes. The
        /// MemoryStream is positioned at the start, ready for DataSet.ReadXml.
        /// </summary>
        private Stream GetSeedFileData(string filePath)
        {
            string newXml = EncryptDecrypt.DecryptFile(filePath);            
            Byte[] newByteArray = System.Text.Encoding.Unicode.GetBytes(newXml);
            return new MemoryStream(newByteArray);
        }

        /// <summary>
        /// Loads the serialized project, then loads the reference catalogue from resources or from
        /// decrypted seed files, depending on Common.projectSource. It appends an edit_flag
        /// attribute of true or false to each compared text element and returns the whole document
        /// as a string. Elements whose id is not in the catalogue get true only when they are ad
        /// hoc; otherwise they get no attribute.
        /// </summary>
        private string RecognizeUpdatedData(StreamReader projectXML)
        {
            XmlDocument document = new XmlDocument();
            document.Load(projectXML);
            wbs wbsLoader = new wbs();
            // When projectSource is neither LoadFromFile nor LoadFromDB, wbsLoader stays empty.
            // Every subtask and deliverable id then fails to match and falls into the ad hoc
            // branches.
            if (Common.projectSource == ProjectSource.LoadFromFile)
            {                
                wbsLoader = ResourceLoader.LoadWBSDataManagerBasics();                             
            }
            else if (Common.projectSource == ProjectSource.LoadFromDB)
            {
                Stream newMemoryStream = GetSeedFileData(_manager.Wbs_Manager.WBS_FILE_PATH);
                wbsLoader.ReadXml(newMemoryStream);
            }

            XmlNodeList subtasksList = document.SelectNodes("//subtask");
            XmlNode detailNode;
            XmlAttribute attribute;

            wbs.subtaskRow subtaskRow1;
            string parsedDescription = "";
            string loadedDescription = "";

            foreach (XmlNode subtaskNode in subtasksList)
            {
                detailNode = subtaskNode.SelectSingleNode("id");
                if (detailNode != null)
                {
                    subtaskRow1 = wbsLoader.subtask.FindByid(detailNode.InnerText);
                    if (subtaskRow1 != null)
                    {
                        // Units of measure are compared as exact strings, so a change only in
                        // letter case still sets the flag to true.
                        detailNode = subtaskNode.SelectSingleNode("uom");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");
                            if (!subtaskRow1.uom.Equals(detailNode.InnerText))
                            {
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                        detailNode = subtaskNode.SelectSingleNode("desc_short");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");

                            // Descriptions are stored as RTF, so both sides are converted to plain
                            // text first. A change only in font or formatting therefore gives
                            // false, while any change to the visible text gives true.
                            parsedDescription = Common.ConvertRTFtoPlainText(detailNode.InnerText);
                            loadedDescription = Common.ConvertRTFtoPlainText(subtaskRow1.desc_short);

                            if (!loadedDescription.Equals(parsedDescription))
                            {
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                        detailNode = subtaskNode.SelectSingleNode("desc_long");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");

                            parsedDescription = Common.ConvertRTFtoPlainText(detailNode.InnerText);
                            loadedDescription = Common.ConvertRTFtoPlainText(subtaskRow1.desc_long);

                            if (!loadedDescription.Equals(parsedDescription))
                            {                                
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                    }
                    else
                    {
                        // A subtask that is not in the catalogue counts as ad hoc when the name of
                        // its ScopeItemSource value contains adhoc in any letter case. Its uom and
                        // both descriptions are then always flagged true. Subtasks from other
                        // sources get no flag.
                        detailNode = subtaskNode.SelectSingleNode("source");
                        if (detailNode != null)
                        {
                            string source = Enum.GetName(typeof(ScopeItemSource), Convert.ToInt32(detailNode.InnerText));
                            if (source.ToLower().Contains("adhoc"))
                            {
                                detailNode = subtaskNode.SelectSingleNode("uom");
                                    attribute = document.CreateAttribute("edit_flag");
                                    attribute.Value = "true";                                
                                    if (detailNode != null)
                                    detailNode.Attributes.Append(attribute);

                                    detailNode = subtaskNode.SelectSingleNode("desc_short");
                                        attribute = document.CreateAttribute("edit_flag");
                                        attribute.Value = "true";
                                    if (detailNode != null)
                                    detailNode.Attributes.Append(attribute);

                                    detailNode = subtaskNode.SelectSingleNode("desc_long");
                                        attribute = document.CreateAttribute("edit_flag");
                                        attribute.Value = "true";
                                    if (detailNode != null)
                                    detailNode.Attributes.Append(attribute);                              
                            }
                        }
                    }
                }
            }

            XmlNodeList deliverablesList = document.SelectNodes("//deliverable");

            wbs.deliverableRow deliverableRow1;
            foreach (XmlNode deliverableNode in deliverablesList)
            {
                detailNode = deliverableNode.SelectSingleNode("id");
                if (detailNode != null)
                {
                    deliverableRow1 = wbsLoader.deliverable.FindByid(detailNode.InnerText);
                    if (deliverableRow1 != null)
                    {
                        detailNode = deliverableNode.SelectSingleNode("desc");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");

                            parsedDescription = Common.ConvertRTFtoPlainText(detailNode.InnerText);
                            loadedDescription = Common.ConvertRTFtoPlainText(deliverableRow1.desc);

                            if (!loadedDescription.Equals(parsedDescription))
                            {                                
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                    }
                    else
                    {
                        detailNode = deliverableNode.SelectSingleNode("category");
                        // Unlike subtasks, deliverables are recognised as ad hoc by the category
                        // text itself, compared case-sensitively against ADHOC.
                        if (detailNode != null && detailNode.InnerText == "ADHOC")
                        {
                            detailNode = deliverableNode.SelectSingleNode("desc");
                            if (detailNode == null) continue;
                            attribute = document.CreateAttribute("edit_flag");                            
                            attribute.Value = "true";
                            detailNode.Attributes.Append(attribute);                            
                        }
                    }
                }
            }

            // Supplies the paths of the encrypted exclusion and assumption seed files used for the
            // database source.
            ExclusionInclusionManager exclusionInclusionHelper = new ExclusionInclusionManager();
            exclusions.exclusionDataTable exclusionsLoader = new exclusions.exclusionDataTable();
            if (Common.projectSource == ProjectSource.LoadFromFile)
            {
                exclusions exclusionData = ResourceLoader.LoadExclusionDataManagerBasics();
                if (exclusionData != null && exclusionData.Tables.Count > 0)
                {
                    exclusionsLoader = exclusionData.exclusion;
                }
            }
            else if (Common.projectSource == ProjectSource.LoadFromDB)
            {
                Stream newMemoryStream = GetSeedFileData(exclusionInclusionHelper.Exclusion_Xml_File_Path);
                exclusionsLoader.ReadXml(newMemoryStream);
            }

            exclusions.exclusionRow[] exclusionRows;
            XmlNodeList exclusionsList = document.SelectNodes("//ListOfExclusions");
            foreach (XmlNode exclusionNode in exclusionsList)
            {
                detailNode = exclusionNode.SelectSingleNode("Exclusion_Id");
                if (detailNode != null)
                {
                    // Single quotes in the id are doubled so the DataTable filter expression stays
                    // valid; for example, an id of a'b becomes the filter id='a''b'. Only the
                    // first matching row is compared.
                    exclusionRows =
                        (exclusions.exclusionRow[])exclusionsLoader.Select("id='" + detailNode.InnerText.Replace("'", "''") + "'");

                    if (exclusionRows != null && exclusionRows.Length > 0)
                    {
                        detailNode = exclusionNode.SelectSingleNode("ExclusionDetails");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");
                            // Exclusion text is compared exactly, without RTF conversion, so any
                            // difference, including whitespace, sets the flag to true. Exclusions
                            // whose id is not in the catalogue get no flag at all.
                            if (!exclusionRows[0].text.Equals(detailNode.InnerText))
                            {
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                    }
                }
            }


            assumptions.assumptionDataTable assumptionsLoader = new assumptions.assumptionDataTable();
            // Here every source other than LoadFromFile reads the assumption seed file. The
            // exclusions step, by contrast, loads nothing for sources other than the two it names.
            if (Common.projectSource == ProjectSource.LoadFromFile)
            {
                assumptions assumptionData = ResourceLoader.LoadAssumptionDataManagerBasics();
                if (assumptionData != null && assumptionData.Tables.Count > 0)
                {
                    assumptionsLoader = assumptionData.assumption;
                }
            }
            else 
            {
                Stream newMemoryStream = GetSeedFileData(exclusionInclusionHelper.Assumption_Xml_File_Path);
                assumptionsLoader.ReadXml(newMemoryStream);
            }
            
            assumptions.assumptionRow[] assumptionRows;
            XmlNodeList assumptionsList = document.SelectNodes("//ListOfAssumptions");
            foreach (XmlNode assumptionNode in assumptionsList)
            {
                detailNode = assumptionNode.SelectSingleNode("Assumption_Id");
                if (detailNode != null)
                {
                    assumptionRows =
                        (assumptions.assumptionRow[])assumptionsLoader.Select("id='" + detailNode.InnerText.Replace("'", "''") + "'");

                    if (assumptionRows != null && assumptionRows.Length > 0)
                    {
                        detailNode = assumptionNode.SelectSingleNode("AssumptionDetails");
                        if (detailNode != null)
                        {
                            attribute = document.CreateAttribute("edit_flag");
                            // Uses the same exact, unconverted comparison as for exclusions.
                            if (!assumptionRows[0].text.Equals(detailNode.InnerText))
                            {
                                attribute.Value = "true";
                            }
                            else
                            {
                                attribute.Value = "false";
                            }
                            detailNode.Attributes.Append(attribute);
                        }
                    }
                }
            }
            // OuterXml includes the XML declaration that the serializer produced, so the returned
            // string is a complete document.
            return document.OuterXml;    
        }
         
        /// <summary>
        /// Serializes this object to memory and rewinds the stream so it can be read back. It then
        /// adds edit flags and writes the result to ProjectName, either encrypted or as plain XML.
        /// When ProjectName is empty nothing is written and an empty string is returned; any
        /// failure is rethrown to the caller.
        /// </summary>
        private string Serialize(bool doEncrypt)
        {
            string serializedValue = "";
            try
            {                   
                if (ProjectName != "")
                {
                    XmlSerializer serializer = new XmlSerializer(this.GetType());
                    using (MemoryStream memoryStream = new MemoryStream())
                    {
                        serializer.Serialize(memoryStream, this);
                        memoryStream.Position = 0;
                        string data = "";                   

                        using (StreamReader reader = new StreamReader(memoryStream))
                        {                        
                           serializedValue = RecognizeUpdatedData(reader);
                           if (doEncrypt)
                           {
                               data = EncryptDecrypt.Encrypt(serializedValue);
                           }
                           else
                           {           
                               data = serializedValue;                           
                           }
                        }                       
                        // File.WriteAllText overwrites any existing file at ProjectName.
                        File.WriteAllText(ProjectName, data);
                    }
                }                
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return serializedValue;
        }

        /// <summary>
        /// Reads the whole file at ProjectName and always passes it through EncryptDecrypt.Decrypt
        /// before deserializing, so the file must be in a form that Decrypt accepts. Returns null
        /// when ProjectName is empty; failures are rethrown.
        /// </summary>
        private ProjectManager Deserialize()
        {
            ProjectManager _projectManager = null;            
            try
            {
                if (ProjectName != "")
                {
                    string data = "";
                    using (StreamReader reader = new StreamReader(ProjectName))
                    {                        
                        string _data = reader.ReadToEnd();                        
                        data += EncryptDecrypt.Decrypt(_data);                        
                    }
                    // The decrypted text is turned into UTF-16 bytes so that XmlSerializer can
                    // read it from a stream.
                    byte[] byteArray = StrToByteArray(data);
                    MemoryStream memoryStream = new MemoryStream(byteArray);                   

                    using (memoryStream)
                    {
                        XmlSerializer serializer = new XmlSerializer(this.GetType());
                        // Deserializing runs the parameterless constructor and then each property
                        // setter, which loads the data into the new instance's managers.
                        _projectManager = (ProjectManager)serializer.Deserialize(memoryStream);
                    }                    
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
            return _projectManager;
        }

        /// <summary>
        /// Encodes as little-endian UTF-16 without a byte order mark. For example, a four-character
        /// string gives eight bytes.
        /// </summary>
        public static byte[] StrToByteArray(string str)
        {
            UnicodeEncoding encoding = new UnicodeEncoding();
            return encoding.GetBytes(str);
        }

        /// <summary>
        /// Clears attributes on every file directly inside the XMLFiles folder under the
        /// application base path. Subfolders are not visited, and a missing folder is skipped.
        /// </summary>
        public static void turnOffReadOnly()
        {
            turnOffReadOnlyFileAttribInFolder(Common.GetBasePath + "XMLFiles");                        
        }

        private static void turnOffReadOnlyFileAttribInFolder(string folderPath)
        {
            try
            {
                if (Directory.Exists(folderPath))
                {
                    string[] fileEntries =
                        Directory.GetFiles(folderPath);

                    foreach (string fileName in fileEntries)
                    {
                        turnOffReadOnlyFileAttribute(fileName);
                    }
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }

        /// <summary>
        /// Setting Attributes to 0 removes every attribute, not just read-only, so hidden or
        /// archive flags on the file are cleared too. Files that are not read-only are left
        /// unchanged.
        /// </summary>
        private static void turnOffReadOnlyFileAttribute(string filePath)
        {
            try
            {
                if (File.Exists(filePath))
                {
                    FileInfo info = new FileInfo(filePath);
                    if (info.IsReadOnly)
                    {
                        info.Attributes = 0;
                    }
                }
            }
            catch (Exception exp)
            {
                throw exp;
            }
        }

        /// <summary>
        /// Recomputed on each access from the Temp environment variable plus the configured
        /// subfolder, creating the folder if it does not exist. If Temp is unset, the null is
        /// concatenated as empty text, giving a path rooted at the current drive.
        /// </summary>
        public static string Temp_Folder_Path
        {
            get
            {
                string folder = System.Environment.GetEnvironmentVariable("Temp");
                folder += "\\" + Properties.FilePath.TEMP_FILES_FOLDER;
               
                if (!Directory.Exists(folder))
                    Directory.CreateDirectory(folder);

                return folder;
            }
        }

        /// <summary>
        /// Autosave variant: serializes without edit flags, optionally encrypts, and writes the
        /// result into the temp folder under _projectName. When fileSaved is true, the Temp_ copy
        /// for the current project name is deleted first. Errors are logged rather than thrown, so
        /// a failed autosave never reaches the caller.
        /// </summary>
        public void SaveFile(string _projectName , bool _doEncrypt , bool fileSaved)
        {
            try
            {
                string serializedValue = "";

                XmlSerializer serializer = new XmlSerializer(this.GetType());
                using (MemoryStream memoryStream = new MemoryStream())
                {
                    serializer.Serialize(memoryStream, this);
                    memoryStream.Position = 0;
                    string data = "";

                    using (StreamReader reader = new StreamReader(memoryStream))
                    {
                        serializedValue = reader.ReadToEnd();
                        if (_doEncrypt)
                        {
                            data = EncryptDecrypt.Encrypt(serializedValue);
                        }
                        else
                        {
                            data = serializedValue;
                        }
                    }
                    if (!Directory.Exists(Temp_Folder_Path))
                        Directory.CreateDirectory(Temp_Folder_Path);
                    if (fileSaved)
                    {
                        if (File.Exists(Temp_Folder_Path + "Temp_" + Common.ProjectNameWithoutVersion + ".csw"))
                            File.Delete(Temp_Folder_Path + "Temp_" + Common.ProjectNameWithoutVersion + ".csw");
                    }
                    File.WriteAllText( Temp_Folder_Path + _projectName , data);
                }
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Deletes only the first file that Directory.GetFiles returns and then stops. The order of
        /// that list is not guaranteed, and an empty folder deletes nothing.
        /// </summary>
        public static void DeleteTempFile()
        {
            try
            {
                string[] files = Directory.GetFiles(Temp_Folder_Path);
                foreach (string filename in files)
                {
                    File.Delete(filename);
                    break;
                }
            }
            catch (Exception ex)
            {
                Common oCommon = new Common();
                oCommon.WriteExceptionLog(ex, false);
            }
        }
        /// <summary>
        /// Deletes the first file whose full path contains _searchString, matched case-sensitively.
        /// Because the folder path is part of the match, a search string that also appears in the
        /// folder path matches the first file listed.
        /// </summary>
        public static void DeleteTempFile(string _searchString)
        {
            try
            {
                string[] files = Directory.GetFiles(Temp_Folder_Path);
                foreach (string filename in files)
                {
                    if (filename.Contains(_searchString))
                    {
                        File.Delete(filename);
                        break;
                    }
                }
            }
            catch(Exception ex)
            {
                Common oCommon = new Common();
                oCommon.WriteExceptionLog(ex, false);
            }
        }

        /// <summary>
        /// Builds the new name from the last path segment of _newName, up to its first dot. For
        /// example, _newName C:\Work\Alpha.v2.csw and _searchString 3 give Temp_Alpha ver_3 in the
        /// temp folder. Only the first file whose path contains _searchString is moved; if the
        /// target already exists, File.Move throws and the error is logged.
        /// </summary>
        public static void ReNameTempFile(string _searchString, string _newName)
        {
            try
            {
                string[] strArray = _newName.Split('\\');
                string[] strArray1 = strArray[strArray.Length - 1].Split('.');
                string NewFileName = Temp_Folder_Path + "Temp_" + strArray1[0] + " ver_" + _searchString;
                foreach (string filename in Directory.GetFiles(Temp_Folder_Path))
                {
                    if (filename.Contains(_searchString))
                    {                        
                        File.Move(filename, NewFileName);
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                Common oCommon = new Common();
                oCommon.WriteExceptionLog(ex, false);
            }
        }
    }
}

namespace GaldaLor.eSOW.Manager.ProjectScope
{
    public class Task
    {

        /// <summary>
        /// Reads Data_Files/ResourceType.xml, two folders above the application base directory,
        /// into a DataSet and returns its first table. A missing file makes ReadXml throw, and a
        /// file that yields no table makes Tables[0] throw.
        /// </summary>
        public DataTable BindResourceType()
        {
            string filePath = AppDomain.CurrentDomain.BaseDirectory + "../../Data_Files/ResourceType.xml";
            DataSet objDataSet = new DataSet();
            DataTable objDataTable;
            objDataSet.ReadXml(filePath);
            objDataTable = objDataSet.Tables[0];
            return objDataTable;

        }
  
    }

}
