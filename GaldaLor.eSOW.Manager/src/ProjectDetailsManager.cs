/*
 * Supplies the country, zone and solution-type reference tables for project details. Each table
 * comes either from the seed database loaders or from an encrypted XML file under the application
 * base path, depending on Common.projectSource. Zones and solution types load once on first read
 * and are reused until a setter replaces them, while countries are reloaded on every read.
 * GetSolutionTypeById reads SolutionTypeDT, so it can trigger that first load.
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
    public class ProjectDetailsManager
    {
        ManagerClass manager;

        public GaldaLor.eSOW.Entity.ProjectDetails ProjectDetails = new GaldaLor.eSOW.Entity.ProjectDetails();
        private SeedDataSet.countryDataTable _countryDS;
        private zone.countryDataTable _dtZone =null;
        private string _zoneName = "";
        private solutions.solutionDataTable _solutionTypeDT=null;
        #region Constructor
        public ProjectDetailsManager()
        {

        }
        public ProjectDetailsManager(ManagerClass _manager)
        {
            manager = _manager;
        }
        #endregion

        #region Public Properties
        public string COUNTRY_FILE_PATH
        {
            get
            {
               
                return Common.GetBasePath + Properties.FilePath.COUNTRY_FILE_PATH;
            }
        }
        /// <summary>
        /// Builds a new table on every get, so a value assigned through the setter is discarded by
        /// the next read. When the database loader returns null or a DataSet with no tables, an
        /// empty country table is returned.
        /// </summary>
        public SeedDataSet.countryDataTable CountryDS
        {
            get
            {
                _countryDS = new SeedDataSet.countryDataTable();
                if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.Database)
                {

                    SeedDataSet dsGARDDataSet = ResourceLoader.LoadSeedDataManagerBasics();
                    if (dsGARDDataSet != null && dsGARDDataSet.Tables.Count > 0)
                    {
                        _countryDS = dsGARDDataSet.country;
                    }
                }
                else if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.XML)
                {
                    _countryDS.ReadXml(EncryptDecrypt.GetData(COUNTRY_FILE_PATH));
                }
                return _countryDS;
            }
            set
            {
                _countryDS = value;
            }
        }
        string ZONE_FILE_PATH
        {
            get
            {
                
                return Common.GetBasePath + Properties.FilePath.ZONE_XML_FILE_PATH;
            }
        }
        /// <summary>
        /// Loaded once and cached; assigning null through the setter makes the next read load
        /// again. If projectSource is neither Database nor XML, an empty table is cached.
        /// </summary>
        public zone.countryDataTable DtZone
        {
            get
            {
                if(_dtZone==null)
                {
                _dtZone = new GaldaLor.eSOW.Schema.zone.countryDataTable();
                if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.Database)
                {                    
                    zone objZone = ResourceLoader.LoadZoneDataManagerBasics();
                    if(objZone!=null && objZone.Tables.Count>0)
                    {
                        _dtZone = objZone.country;
                    }
                }
                else if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.XML)
                {
                    string strZoneXml = EncryptDecrypt.DecryptFile(ZONE_FILE_PATH);
                    // The decrypted text is read through a text reader so ReadXml can parse it
                    // with every character kept as decrypted.
                    StringReader streamZoneXml = new StringReader(strZoneXml);
                    using (streamZoneXml)
                    {
                        _dtZone.ReadXml(streamZoneXml);
                    }
                }
                }
                return _dtZone;
            }
            set
            {
                _dtZone = value;
            }
        }

        public string ZoneName
        {
            get { return _zoneName; }
            set { _zoneName = value; }
        }

        public string SOLUTION_FILE_PATH
        {
            get
            {
               
                return Common.GetBasePath + Properties.FilePath.SOLUTION_FILE;
            }
        }
        /// <summary>
        /// Loaded once and cached like DtZone, but each freshly loaded table is also cleared of
        /// nulls in three optional columns before it is returned.
        /// </summary>
        public solutions.solutionDataTable SolutionTypeDT
        {
            get
            {
                if(_solutionTypeDT==null)
                {
                if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.Database)
                {
                    _solutionTypeDT = new solutions.solutionDataTable();
                    solutions objSolutions = ResourceLoader.LoadSolutionsDataManagerBasics();
                    if (objSolutions != null && objSolutions.Tables.Count > 0)
                    {
                        _solutionTypeDT = objSolutions.solution;
                    }
                }
                else if (Common.projectSource == GaldaLor.eSOW.Library.Enumerations.ProjectSource.XML)
                {
                    _solutionTypeDT = new solutions.solutionDataTable();
                    string strSolutionXml = EncryptDecrypt.DecryptFile(SOLUTION_FILE_PATH);
                    StringReader streamSolutionXml = new StringReader(strSolutionXml);
                    using (streamSolutionXml)
                    {
                        _solutionTypeDT.ReadXml(streamSolutionXml);
                    }
                }
                // Typed row accessors throw when a column holds DBNull, so null percentage,
                // primary and select values are replaced with empty strings here. Callers can then
                // read those three columns on any row without calling the Is...Null checks first.
                foreach (solutions.solutionRow solutionRow in _solutionTypeDT)
                {
                    if (solutionRow.IspercentageNull())
                        solutionRow.percentage = string.Empty;
                    if (solutionRow.IsprimaryNull())
                        solutionRow.primary = string.Empty;
                    if (solutionRow.IsselectNull())
                        solutionRow.select = string.Empty;
                }
                }
                return _solutionTypeDT;
            }
            set
            {
                _solutionTypeDT = value;
            }
        }
        /// <summary>
        /// Looks up a solution type's name with a DataTable.Select filter on id. An id with no
        /// match leaves rows empty, so rows[0] fails and the caller gets the wrapped exception with
        /// the same message as a missing table.
        /// </summary>
        public string GetSolutionTypeById(string solutionId)
        {
            solutions.solutionDataTable projectSolutionType=SolutionTypeDT;

            if (projectSolutionType == null)
            {
                throw (new System.Exception("Unable to get SolutionType data. Please try again after some time or contact system administrator."));
            }
            try
            {
                // Doubling apostrophes keeps the quoted literal intact: an id of a'b gives the
                // expression id = 'a''b'. A null id concatenates as nothing, giving id = ''.
                string filterValue = solutionId == null ? null : solutionId.Replace("'", "''");
                DataRow[] rows = projectSolutionType.Select("id = '" + filterValue + "'");
                return rows[0]["name"].ToString();
            }
            catch (System.Exception ex)
            {
                throw (new System.Exception("Unable to get SolutionType data. Please try again after some time or contact system administrator.", ex));
            }
        }
        #endregion
    }
}
