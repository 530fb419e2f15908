/*
 * Serves general project information: a per-user list of customer companies kept in an encrypted
 * XML file under the local path, plus the geography hierarchy (geo, area, region, district) and
 * project types. The geography and project types come from the seed database or from encrypted XML
 * under the base path, according to Common.projectSource. The Get...Data properties load each
 * source on first use and cache it, and every lookup, filter and edit goes through them, so all of
 * them share one in-memory copy. Add, update and delete change that cached table and then rewrite
 * the whole company file from it.
 */
using System;
using System.Data;
using GaldaLor.eSOW.Library;
using System.IO;
using GaldaLor.eSOW.DataAccessComponent;
using GaldaLor.eSOW.Schema;
using System.Text;
namespace GaldaLor.eSOW.Manager
{
    public class GeneralInformationManager
    {
        #region Private Variables
        /// <summary>
        /// Cached company table. It is null until GetCompanyInfo runs, then reused by
        /// GetCompanyInfoData and changed in place by the add, update and delete methods.
        /// </summary>
        private UserData.companyinfoDataTable dtCompanyInfoData;
        /// <summary>
        /// Holds the whole geo, area, region and district DataSet. The four geography data
        /// properties all read their table from this one instance, so GetGARD does not run again
        /// while the field is non-null.
        /// </summary>
        private SeedDataSet dsGARDDataSet;
        /// <summary>
        /// Cached project type table, filled by GetProjectType and returned by GetProjectTypeData.
        /// </summary>
        private SeedDataSet.projecttypeDataTable dtProjectType;
        ManagerClass manager;
        Common oCommon = new Common();
        #endregion
        
        #region Public Variables
        public GaldaLor.eSOW.Entity.GeneralInformation GeneralInformation = new GaldaLor.eSOW.Entity.GeneralInformation();
        #endregion
        string _geoValue = "";
        #region Constructor
        public GeneralInformationManager()
        {

        }
        public GeneralInformationManager(ManagerClass _manager)
        {
            manager = _manager;
        }
        #endregion
        #region Public Properties

        /// <summary>
        /// Path of the user's local company file. When the file does not exist, an empty one is
        /// created here before the path is returned, so every caller can rely on the file being
        /// present, including File.SetAttributes in the edit methods.
        /// </summary>
        public string COMPANY_INFO_FILE_PATH
        {
            get
            {
                
                string strFilePath = Common.GetLocalPath + Properties.FilePath.COMPANY_INFO_FILE_PATH;
                if (!File.Exists(strFilePath))
                {
                    // Opening with OpenOrCreate and closing straight away only creates the empty
                    // file; nothing is read from it.
                    FileStream streamCompanyInfo = new FileStream(strFilePath, FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, FileShare.ReadWrite);
                    StreamReader readStreamCompanyInfo = new StreamReader(streamCompanyInfo);
                    readStreamCompanyInfo.Close();
                    streamCompanyInfo.Close();
                }               
                return strFilePath;
            }
        }
        /// <summary>
        /// Path of the encrypted GARD file under the base path. GetGARD reads it in XML mode and
        /// names it in its file-not-found message.
        /// </summary>
        public string GARD_FILE_PATH
        {
            get
            {
              
                return Common.GetBasePath + Properties.FilePath.GARD_FILE_PATH;
            }
        }
        public string PROJECT_TYPE_FILE_PATH
        {
            get
            {
              
                return Common.GetBasePath + Properties.FilePath.PROJECT_TYPE_FILE_PATH;
            }
        }
        #endregion

        #region Methods

        #region Load XML
        /// <summary>
        /// Reloads the company table from disk, replacing any cached copy, and returns it. The file
        /// text is decrypted first; when that text is empty, as it is for a newly created file, the
        /// table comes back with no rows.
        /// </summary>
        public UserData.companyinfoDataTable GetCompanyInfo()
        {
            try
            {
                dtCompanyInfoData = new UserData.companyinfoDataTable();
                string strCompanyInfoData = EncryptDecrypt.DecryptFile(COMPANY_INFO_FILE_PATH);
                if (strCompanyInfoData != "")
                {
                    // The decrypted string is re-encoded as UTF-16 with Encoding.Unicode, not as
                    // ASCII like the seed files, before ReadXml parses it from the stream.
                    byte[] strBytes = Encoding.Unicode.GetBytes(strCompanyInfoData);
                    MemoryStream streamCompanyInfo = new MemoryStream(strBytes);
                    using (streamCompanyInfo)
                    {
                        dtCompanyInfoData.ReadXml(streamCompanyInfo);
                    }

                }
            }
            catch (System.IO.FileNotFoundException ex)
            {
                // Each catch keeps the original exception as the inner exception; only the
                // missing-file case adds the path to the message.
                throw (new System.Exception("Company Information XML file not found on the path " + COMPANY_INFO_FILE_PATH, ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Company Information XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get data from Company Information XML file. Please try after some time or contact system administrator.", ex));
            }
            return dtCompanyInfoData;
        }
        /// <summary>
        /// Loads the full geography DataSet, replacing the cached one, and returns it. The data
        /// comes from the seed database loader or from the decrypted GARD file. If projectSource is
        /// neither Database nor XML, an empty DataSet is kept.
        /// </summary>
        public SeedDataSet GetGARD()
        {
            try
            {

                dsGARDDataSet = new SeedDataSet();

                if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.Database)
                {
                    dsGARDDataSet = ResourceLoader.LoadSeedDataManagerBasics();
                }
                else if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.XML)
                {
                    string strGardData = EncryptDecrypt.DecryptFile(GARD_FILE_PATH);
                    // The decrypted text is re-encoded as ASCII, so ReadXml reads the geo, area,
                    // region and district tables together from one stream.
                    byte[] strBytes = System.Text.Encoding.ASCII.GetBytes(strGardData);
                    MemoryStream streamCompanyInfo = new MemoryStream(strBytes);
                    using (streamCompanyInfo)
                    {
                        dsGARDDataSet.ReadXml(streamCompanyInfo);
                    }
                }
               

            }
            catch (System.IO.FileNotFoundException ex)
            {
                throw (new System.Exception("GARD (Geo, Area, Region and District) XML file not found on the path " + GARD_FILE_PATH, ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("GARD (Geo, Area, Region and District) XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get data from GARD (Geo, Area, Region and District) XML file. Please try after some time or contact system administrator.", ex));
            }
            return dsGARDDataSet;
        }
        /// <summary>
        /// Reloads and caches the project type table. It takes the projecttype table of the seed
        /// DataSet or reads the decrypted project type file. When the database loader returns null
        /// or a DataSet with no tables, the empty table created first is kept.
        /// </summary>
        public SeedDataSet.projecttypeDataTable GetProjectType()
        {
            try
            {
                dtProjectType = new SeedDataSet.projecttypeDataTable();
                if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.Database)
                {

                    SeedDataSet dsGARDDataSet = ResourceLoader.LoadSeedDataManagerBasics();
                    if (dsGARDDataSet != null && dsGARDDataSet.Tables.Count > 0)
                    {
                        dtProjectType = dsGARDDataSet.projecttype;
                    }
                }
                else if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.XML)
                {
                    string strProjectType = EncryptDecrypt.DecryptFile(PROJECT_TYPE_FILE_PATH);
                    byte[] strBytes = System.Text.Encoding.ASCII.GetBytes(strProjectType);
                    MemoryStream streamProjectType = new MemoryStream(strBytes);
                    using (streamProjectType)
                    {
                        dtProjectType.ReadXml(streamProjectType);
                    }
                }
                
            }
            catch (System.IO.FileNotFoundException ex)
            {
                throw (new System.Exception("Project Type XML file not found on the path " + PROJECT_TYPE_FILE_PATH, ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Project Type XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get data from Project Type XML file. Please try after some time or contact system administrator.", ex));
            }
            return dtProjectType;

        }

        /// <summary>
        /// Returns the type text for a project type id through the primary-key lookup FindByid. An
        /// unknown id is thrown here on purpose, so the catch rewraps it and the caller sees the
        /// same message as for a missing table.
        /// </summary>
        public string GetProjectTypeById(string prjTypeId)
        {
            SeedDataSet.projecttypeDataTable projectType = GetProjectTypeData;

            if (projectType == null)
            {
                throw (new System.Exception("Unable to get Project Type data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.projecttypeRow projectRow;
                projectRow = projectType.FindByid(prjTypeId);
                if (projectRow == null)
                {
                    throw new Exception();
                }
                else
                {
                    return projectRow.type;
                }

            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get Project Type data. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion

        #region Get single row
        /// <summary>
        /// Finds a company by its integer id through the primary key. Unlike GetProjectTypeById, an
        /// unknown id returns null rather than throwing.
        /// </summary>
        public UserData.companyinfoRow GetCompanyInfoById(int intCompanyInfoId)
        {
            UserData.companyinfoDataTable companyInfo = GetCompanyInfoData;

            if (companyInfo == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try
            {
                UserData.companyinfoRow  companyInfoRow;
              companyInfoRow  = companyInfo.FindByid(intCompanyInfoId);
                return companyInfoRow;
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Walks the geo-to-area relation: the geo row is found by key and its child area rows are
        /// returned. A geo with no areas gives an empty array. An unknown geo id leaves geoRow
        /// null, so GetareaRows fails and the caller receives the wrapped SEED data exception.
        /// </summary>
        public SeedDataSet.areaRow[] GetAreasByGeoId(string intGeoId)
        {
            SeedDataSet.geoDataTable geoData = GetGeoData;

            if (geoData == null)
            {
                throw (new System.Exception("Unable to get GEO data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.geoRow geoRow;
                geoRow = geoData.FindByid(intGeoId);              
                return geoRow.GetareaRows();
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get SEED data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Same walk one level down: an area's child region rows. An unknown area id surfaces as
        /// the wrapped SEED data exception.
        /// </summary>
        public SeedDataSet.regionRow[] GetRegionsByAreaId(string intAreaId)
        {
            SeedDataSet.areaDataTable areaData = GetAreaData;

            if (areaData == null)
            {
                throw (new System.Exception("Unable to get AREA data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.areaRow areaRow;
                areaRow = areaData.FindByid(intAreaId);

                return areaRow.GetregionRows();
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get SEED data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Returns the district rows under a region through the region-to-district relation. An
        /// unknown region id fails the same way as in the two methods above.
        /// </summary>
        public SeedDataSet.districtRow[] GetDistrictsByRegionId(string intRegionId)
        {
            SeedDataSet.regionDataTable regionData = GetRegionData;
            if (regionData == null)
            {
                throw (new System.Exception("Unable to get REGION data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.regionRow regionRow;
                regionRow = regionData.FindByid(intRegionId);

                return regionRow.GetdistrictRows();
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get SEED data. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion

        #region Filtered Dataview
        /// <summary>
        /// Returns a live view of the company table limited to names that start with the given
        /// text; for example, Ab gives the filter name like 'Ab%'. Apostrophes are doubled, so
        /// O'Neil gives name like 'O''Neil%'. A null name concatenates as nothing, so the filter
        /// becomes name like '%' and every named row matches. Because the view sits on the cached
        /// table, later edits through this manager show up in it.
        /// </summary>
        public DataView GetFilteredCompanyName(string strCompanyName)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;

            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try
            {
                DataView dtFilteredCompanyName = new DataView(dt);
                string strFilterValue = strCompanyName == null ? null : strCompanyName.Replace("'", "''");
                dtFilteredCompanyName.RowFilter = "name like '" + strFilterValue + "%'";
                return dtFilteredCompanyName;
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Input string Company Name: " + strCompanyName + " contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion

        #region Return data row by value
        /// <summary>
        /// Scans rows in table order and returns the first whose name equals the given name
        /// ignoring case, using ToLower on both sides. Returns null when nothing matches. A null
        /// name, or a row whose name is DBNull, makes the comparison throw, and that reaches the
        /// caller as the wrapped exception.
        /// </summary>
        public UserData.companyinfoRow GetCompanyinfoRowByCompanyName(string strCompanyName)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;

            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try
            {
                foreach (UserData.companyinfoRow newCompanyRow in dt.Rows)
                {
                    if (newCompanyRow.name.ToLower() == strCompanyName.ToLower())
                    {
                        return newCompanyRow;
                    }
                }
                return null;
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion

        #region Return Value By Id
        /// <summary>
        /// Returns the location text for a geo id, or the literal NA when no geo row has that key.
        /// The area, region and district lookups below follow the same pattern against their own
        /// tables in the shared DataSet.
        /// </summary>
        public string GetGeoById(string geoId)
        {
            SeedDataSet.geoDataTable geoData = GetGeoData;

            if (geoData == null)
            {
                throw (new System.Exception("Unable to get GEO data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.geoRow  geoRow;
                geoRow = geoData.FindByid(geoId);
                if (geoRow == null)
                {
                    return "NA";
                }
                else
                {
                    return geoRow.location;
                }
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get GEO data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Same NA fallback as GetGeoById, keyed on the area table.
        /// </summary>
        public string GetAreaById(string areaId)
        {
            SeedDataSet.areaDataTable areaData = GetAreaData;

            if (areaData == null)
            {
                throw (new System.Exception("Unable to get AREA data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.areaRow  areaRow;
                areaRow= areaData.FindByid(areaId);
                if (areaRow == null)
                {
                    return "NA";
                }
                else
                {
                    return areaRow.location;
                }
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get AREA data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Same NA fallback, keyed on the region table.
        /// </summary>
        public string GetRegionById(string regionId)
        {
            SeedDataSet.regionDataTable regionData = GetRegionData;

            if (regionData == null)
            {
                throw (new System.Exception("Unable to get REGION data. Please try again after some time or contact system administrator."));
            }
            try
            {
                SeedDataSet.regionRow regionRow;
                regionRow= regionData.FindByid(regionId);
                if (regionRow == null)
                {
                    return "NA";
                }
                else
                {
                    return regionRow.location;
                }
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get REGION data. Please try again after some time or contact system administrator.", ex));
            }
        }
        /// <summary>
        /// Same NA fallback, keyed on the district table.
        /// </summary>
        public string GetDistrictById(string districtId)
        {
            SeedDataSet.districtDataTable districtData = GetDistrictData;

            if (districtData == null)
            {
                throw (new System.Exception("Unable to get DISTRICT data. Please try again after some time or contact system administrator."));
            }
            try
            {
               SeedDataSet.districtRow  districtRow;
               districtRow= districtData.FindByid(districtId);
                if (districtRow == null)
                {
                    return "NA";
                }
                else
                {
                    return districtRow.location;
                }
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get DISTRICT data. Please try again after some time or contact system administrator.", ex));
            }
        }
       
        #endregion

        #region Duplication Check
        /// <summary>
        /// Reports whether any company already has exactly this name, using DataTable.Select on the
        /// name column. A blank name is rejected with an exception before the search. A null name
        /// fails inside Replace and comes back as the wrapped exception.
        /// </summary>
        public bool CheckCompanyInfoDuplication(string strDuplicateValue)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;

            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            if (strDuplicateValue == "")
            {
                throw (new System.Exception("Input string Company Name: " + strDuplicateValue + " is blank or contains some invalid characters."));
            }
            try
            {
                //replace each apostrophe with two apostrophes so that the filter expression executes successfully in case of an apostrophe in the company name.
                string strDuplicateValue1;
                strDuplicateValue1 = strDuplicateValue.Replace("'", "''");
                // For O'Brien the expression is built as name = 'O''Brien'. The column name is
                // taken from the typed table's nameColumn, so the expression follows the schema.
                string filterExpression = dt.nameColumn.ColumnName + " = '" + strDuplicateValue1 + "'";

                DataRow[] foundCompanyInfoRows = dt.Select(filterExpression);
                if (foundCompanyInfoRows != null)
                {
                    if (foundCompanyInfoRows.Length > 0)
                    {
                        return true;
                    }
                    else
                    {
                        return false;
                    }
                }
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator.", ex));
            }
            // Reached only if Select returned null; otherwise the checks above have already
            // returned.
            return false;
        }
        #endregion

        #region Add row
        /// <summary>
        /// Adds a company to the cached table and then saves the whole table to the encrypted local
        /// file. After the six given fields, the new row gets an empty string, the current time as
        /// text and true, in the order AddcompanyinfoRow declares its parameters. Returns true once
        /// the file is written; the row is already in the cached table before the write happens.
        /// </summary>
        public bool AddCompanyInformation(string strComapnyName, string strStreet, string strCity, string strState, string strZip, string strCountry)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;
            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try
            {
                // Clears attributes such as read-only so File.WriteAllText can overwrite the file
                // below.
                File.SetAttributes(COMPANY_INFO_FILE_PATH, FileAttributes.Normal);
                UserData.companyinfoRow newCompanyInfoRow = dt.AddcompanyinfoRow(strComapnyName, strStreet, strCity, strState, strZip, strCountry, "", DateTime.Now.ToString (), true);              
                if (newCompanyInfoRow == null || (newCompanyInfoRow.IsnameNull()))
                {
                    throw (new System.Exception());
                }
                else
                {
                    
                    // Serializes the table to memory, rewinds the stream so the reader starts at
                    // the first byte, encrypts the XML text and replaces the file contents. The
                    // update and delete methods save the same way.
                    MemoryStream stream = new MemoryStream();
                    using (stream)
                    {
                        dt.WriteXml(stream);
                        stream.Seek(0, SeekOrigin.Begin);
                        StreamReader streamReader = new StreamReader(stream);
                        using (streamReader)
                        {
                            string output = streamReader.ReadToEnd();
                            output = GaldaLor.eSOW.Library.EncryptDecrypt.Encrypt(output);
                            File.WriteAllText(COMPANY_INFO_FILE_PATH, output);
                        }
                    }
                    return true;
                }
            }
            catch (System.IO.FileNotFoundException ex)
            {
                throw (new System.Exception("Company Information XML file not found on the path " + COMPANY_INFO_FILE_PATH, ex));
            }
            catch (System.Security.SecurityException ex)
            {
                throw (new System.Exception("Company Information XML file not have sufficient privilege.", ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Company Information XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to Add Company Information. Please try again after some time or contact system administrator.", ex));
            }
            
        }
        #endregion

        #region Update Row
        /// <summary>
        /// Overwrites every field of the company with the given id and stamps last_modified_date
        /// with the current time, in the current culture's format. It then saves the table the same
        /// way AddCompanyInformation does. An unknown id, or a row without a name, raises an
        /// exception that reaches the caller wrapped in the update message.
        /// </summary>
        public bool UpdateCompanyInformation(int intCompanyId, string strComapnyName, string strStreet, string strCity, string strState, string strZip, string strCountry, bool blnIsActive)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;
            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try 
            {
                File.SetAttributes(COMPANY_INFO_FILE_PATH, FileAttributes.Normal);
                UserData.companyinfoRow oCompanyInfoRow;
                oCompanyInfoRow = dt.FindByid(intCompanyId);
                if (oCompanyInfoRow == null || (oCompanyInfoRow.IsnameNull()))
                {
                    throw (new System.Exception());
                }
                else
                {
                    oCompanyInfoRow.name = strComapnyName ;
                    oCompanyInfoRow.street = strStreet ;
                    oCompanyInfoRow.city = strCity ;
                    oCompanyInfoRow.state = strState ;
                    oCompanyInfoRow.zip = strZip ;
                    oCompanyInfoRow.country = strCountry ;
                    oCompanyInfoRow.last_modified_date = DateTime.Now.ToString();
                    oCompanyInfoRow.isactive = blnIsActive ;
                    // Marks the row as unchanged; the XML written below holds the current values
                    // either way.
                    oCompanyInfoRow.AcceptChanges();
                    
                    MemoryStream stream = new MemoryStream();
                    using (stream)
                    {
                        dt.WriteXml(stream);
                        stream.Seek(0, SeekOrigin.Begin);
                        StreamReader streamReader = new StreamReader(stream);
                        using (streamReader)
                        {
                            string output = streamReader.ReadToEnd();
                            output = GaldaLor.eSOW.Library.EncryptDecrypt.Encrypt(output);
                            File.WriteAllText(COMPANY_INFO_FILE_PATH, output);
                        }
                    }
                    return true;
                }
            }
            catch (System.IO.FileNotFoundException ex)
            {
                throw (new System.Exception("Company Information XML file not found on the path " + COMPANY_INFO_FILE_PATH, ex));
            }
            catch (System.Security.SecurityException ex)
            {
                throw (new System.Exception("Company Information XML file not have sufficient privilege.", ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Company Information XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to Update Company Information. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion

        #region Delete company information
        /// <summary>
        /// Removes the company with the given id from the cached table and saves the remaining
        /// rows. An unknown id reaches the caller wrapped in the delete message.
        /// </summary>
        public bool DeleteCompanyInformation(int intCompanyInfoId)
        {
            UserData.companyinfoDataTable dt = GetCompanyInfoData;
            if (dt == null)
            {
                throw (new System.Exception("Unable to get Company Information data. Please try again after some time or contact system administrator."));
            }
            try
            {
                File.SetAttributes(COMPANY_INFO_FILE_PATH, FileAttributes.Normal);
                UserData.companyinfoRow oCompanyInfoRow;
                oCompanyInfoRow = dt.FindByid  (intCompanyInfoId);
                if (oCompanyInfoRow  == null || (oCompanyInfoRow.IsnameNull()))
                {
                    throw (new System.Exception());
                }
                else
                {
                    oCompanyInfoRow.Delete();
                    // Delete only marks the row as deleted; AcceptChanges then removes it from the
                    // table. After that, FindByid and the name lookups no longer see the row, and
                    // it is left out of the XML written next.
                    dt.AcceptChanges();
                 
                    MemoryStream stream = new MemoryStream();
                    using (stream)
                    {
                        dt.WriteXml(stream);
                        stream.Seek(0, SeekOrigin.Begin);
                        StreamReader streamReader = new StreamReader(stream);
                        using (streamReader)
                        {
                            string output = streamReader.ReadToEnd();
                            output = GaldaLor.eSOW.Library.EncryptDecrypt.Encrypt(output);
                            File.WriteAllText(COMPANY_INFO_FILE_PATH, output);
                        }
                    }
                    return true;
                }
            }
            catch (System.IO.FileNotFoundException ex)
            {
                throw (new System.Exception("Company Information XML file not found on the path " + COMPANY_INFO_FILE_PATH, ex));
            }
            catch (System.Security.SecurityException ex)
            {
                throw (new System.Exception("Company Information XML file not have sufficient privilege.", ex));
            }
            catch (System.FormatException ex)
            {
                throw (new System.Exception("Company Information XML contains some invalid characters.", ex));
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to Delete Company Information. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion
        #endregion

        #region Data Properties
        #region Load XML
        /// <summary>
        /// Loads the company table on first use. Later reads return the cached table, including
        /// rows added, changed or removed through this manager, until GetCompanyInfo is called
        /// again.
        /// </summary>
        public UserData.companyinfoDataTable GetCompanyInfoData
        {
            get
            {
                if (dtCompanyInfoData == null)
                {
                    GetCompanyInfo();
                }
                return dtCompanyInfoData;
            }
        }
        /// <summary>
        /// The four geography properties share dsGARDDataSet. The first one read loads the whole
        /// DataSet, and the others then return their own tables from it without reloading.
        /// </summary>
        public SeedDataSet.geoDataTable GetGeoData
        {
            get
            {
                if (dsGARDDataSet == null)
                {
                    GetGARD();
                }
                return dsGARDDataSet.geo;
            }
        }
        /// <summary>
        /// Loads project types on first use and returns the cached table afterwards.
        /// </summary>
        public SeedDataSet.projecttypeDataTable GetProjectTypeData
        {
            get
            {
                if (dtProjectType == null)
                {
                    GetProjectType();
                }
                return dtProjectType;
            }
        }
        public SeedDataSet.areaDataTable GetAreaData
        {
            get
            {
                if (dsGARDDataSet == null)
                {
                    GetGARD();
                }
                return dsGARDDataSet.area;
            }
        }
        public SeedDataSet.regionDataTable GetRegionData
        {
            get
            {
                if (dsGARDDataSet == null)
                {
                    GetGARD();
                }
                return dsGARDDataSet.region;
            }
        }
        public SeedDataSet.districtDataTable GetDistrictData
        {
            get
            {
                if (dsGARDDataSet == null)
                {
                    GetGARD();
                }
                return dsGARDDataSet.district;
            }
        }
        #endregion
        /// <summary>
        /// Holds a geo value set by the caller; it starts as an empty string.
        /// </summary>
        public string GeoSelectedValue
        {
            get { return _geoValue; }
            set { _geoValue = value; }
        }
      

        #endregion
    }
}
