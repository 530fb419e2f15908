/*
 * Supplies the master exclusion and assumption tables and the user's ad hoc exclusion and
 * assumption tables. The master tables load lazily on their first property read, either from the
 * data access layer or from encrypted XML under the base path, as Common.projectSource decides.
 * They are then cached in fields until a setter replaces them. The ad hoc tables live in encrypted
 * XML files under the local path: each Get call rereads its file into a fresh table, and each Save
 * call serializes the given table, encrypts it and overwrites that file. The ad hoc path
 * properties create the file when it is missing, so the decrypt in the Get calls always has a file
 * to open.
 */
using System;
using System.Text;
using System.Data;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using GaldaLor.eSOW.Entity;
using System.Security.Cryptography;
using System.IO;

namespace GaldaLor.eSOW.Manager
{
    public class ExclusionInclusionManager
    {
        /// <summary>
        /// Cache for ExclusionDataTable; null means not yet loaded, and the getter fills it on its
        /// next read.
        /// </summary>
        private exclusions.exclusionDataTable _exclusionDataTable;
        private assumptions.assumptionDataTable _assumptionDataTable;

        /// <summary>
        /// Holds the last table built by GetAdHocExclusionData; each call replaces it with a newly
        /// read table.
        /// </summary>
        private GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable _adHocExclusionDataTable;
        private GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable _adHocAssumptionDataTable;

        #region Properties

        /// <summary>
        /// The master exclusion file sits under the base path, while the ad hoc files sit under the
        /// local path.
        /// </summary>
        public string Exclusion_Xml_File_Path { get { return Common.GetBasePath + Properties.FilePath.EXCLUSION_FILE_PATH; } }

        public string Assumption_Xml_File_Path { get { return Common.GetBasePath + Properties.FilePath.ASSUMPTION_FILE_PATH; } }

        public string AdHoc_Exclusion_Xml_File_Path
        {
            get
            {
                string path = Common.GetLocalPath + Properties.FilePath.ADHOC_EXCLUSION_FILE_PATH;
                // When the ad hoc file is missing, FileMode.OpenOrCreate creates it with zero
                // length. The reader and stream are closed at once, so the file is not held open
                // when a caller decrypts or overwrites it.
                if (!File.Exists(path))
                {
                    FileStream fileStream = new FileStream(path, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite);
                    StreamReader streamReader = new StreamReader(fileStream);
                    streamReader.Close();
                    fileStream.Close();
                }
                return path;
            }
        }

        public string AdHoc_Assumption_Xml_File_Path
        {
            get
            {
                // Same create-if-missing rule as AdHoc_Exclusion_Xml_File_Path, for the assumption
                // file.
                string path = Common.GetLocalPath + Properties.FilePath.ADHOC_ASSUMPTION_FILE_PATH;
                if (!File.Exists(path))
                {
                    FileStream fileStream = new FileStream(path, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite, System.IO.FileShare.ReadWrite);
                    StreamReader streamReader = new StreamReader(fileStream);
                    streamReader.Close();
                    fileStream.Close();
                }
                return path;
            }
        }

        /// <summary>
        /// This contains exclusions table. 
        /// </summary>
        public exclusions.exclusionDataTable ExclusionDataTable
        {
            get
            {
                try
                {
                    // The table loads only once. Later reads return the cached table, including
                    // any edits made to it, until the setter assigns another; assigning null makes
                    // the next read load it again.
                    if (_exclusionDataTable == null)
                    {
                        // Starting with an empty table means that a database result with no
                        // tables, or a source that is neither Database nor Xml, still returns an
                        // empty table rather than null.
                        _exclusionDataTable = new exclusions.exclusionDataTable();
                        if (Common.projectSource == Library.Enumerations.ProjectSource.Database)
                        {
                            exclusions oExclusions = GaldaLor.eSOW.DataAccessComponent.ResourceLoader.LoadExclusionDataManagerBasics();
                            if (oExclusions != null && oExclusions.Tables.Count > 0)
                            {
                                // Swaps in the table owned by the loaded dataset, so the returned
                                // table stays attached to that dataset.
                                _exclusionDataTable = oExclusions.exclusion;
                            }
                        }
                        else if (Common.projectSource == Library.Enumerations.ProjectSource.Xml)
                        {
                            // The decrypted XML is turned into bytes and parsed from a memory
                            // stream, so the plaintext is never written to disk.
                            string xmlDataInString = GaldaLor.eSOW.Library.EncryptDecrypt.DecryptFile(Exclusion_Xml_File_Path);
                            byte[] xmlDataInBytes = Encoding.Unicode.GetBytes(xmlDataInString);
                            using (MemoryStream myStream = new MemoryStream(xmlDataInBytes))
                            {
                                _exclusionDataTable.ReadXml(myStream);
                            }
                        }
                    }
                    return _exclusionDataTable;
                }
                catch (Exception ex)
                {
                    // Any failure in loading is passed on to the caller, and the cache is cleared,
                    // so the next read tries the load again.
                    _exclusionDataTable = null;
                    throw ex;
                }
            }

            set { _exclusionDataTable = value; }
        }

        /// <summary>
        /// Contains Assumptions Master
        /// </summary>
        public assumptions.assumptionDataTable AssumptionDataTable
        {
            get
            {
                try
                {
                    // Same lazy, load-once rule as ExclusionDataTable, applied to the assumption
                    // master.
                    if (_assumptionDataTable == null)
                    {
                        _assumptionDataTable = new assumptions.assumptionDataTable();
                        if (Common.projectSource == Library.Enumerations.ProjectSource.Database)
                        {
                            assumptions oAssumptions = GaldaLor.eSOW.DataAccessComponent.ResourceLoader.LoadAssumptionDataManagerBasics();
                            if (oAssumptions != null && oAssumptions.Tables.Count > 0)
                            {
                                _assumptionDataTable = oAssumptions.assumption;
                            }
                        }
                        else if (Common.projectSource == Library.Enumerations.ProjectSource.Xml)
                        {
                            // Same decrypt-and-parse path as the exclusion master, using the
                            // assumption file.
                            string xmlDataInString = GaldaLor.eSOW.Library.EncryptDecrypt.DecryptFile(Assumption_Xml_File_Path);
                            byte[] xmlDataInBytes = Encoding.Unicode.GetBytes(xmlDataInString);
                            using (MemoryStream myStream = new MemoryStream(xmlDataInBytes))
                            {
                                _assumptionDataTable.ReadXml(myStream);
                            }
                        }
                    }
                    return _assumptionDataTable;
                }
                catch (Exception ex)
                {
                    _assumptionDataTable = null;
                    throw ex;
                }
            }

            set { _assumptionDataTable = value; }
        }

        #endregion

        #region AdHoc Data Manipulations

        /// <summary>
        /// Gets the Exclusions
        /// </summary>
        /// <returns>Data Table</returns>
        public GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable GetAdHocExclusionData()
        {
            try
            {
                // A new table is built on every call, so rows from an earlier read or unsaved
                // edits to it are not carried over.
                _adHocExclusionDataTable = new GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable();
                string decrptedXmlData = EncryptDecrypt.DecryptFile(AdHoc_Exclusion_Xml_File_Path);

                // When decryption yields an empty string, ReadXml is skipped and an empty table is
                // returned.
                if (decrptedXmlData != "")
                {
                    byte[] xmlDataInBytes = Encoding.Unicode.GetBytes(decrptedXmlData);
                    using (MemoryStream myStream = new MemoryStream(xmlDataInBytes))
                    {
                        _adHocExclusionDataTable.ReadXml(myStream);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return _adHocExclusionDataTable;

        }

        /// <summary>
        /// Saves the Exclusions
        /// </summary>
        /// <param name="_dataTable"></param>
        /// <returns>bool value</returns>
        public bool SaveAdHocExclusionData(GaldaLor.eSOW.Schema.adhocexclusions.adhocexclusionDataTable _dataTable)
        {
            try
            {
                // A null table returns false and leaves the file untouched. Any other table
                // overwrites the whole file, so rows not in the given table are dropped from it.
                if (_dataTable != null)
                {
                    using (MemoryStream stream = new MemoryStream())
                    {
                        _dataTable.WriteXml(stream);
                        // WriteXml leaves the stream at its end, so it is rewound before the XML
                        // is read back as text.
                        stream.Seek(0, SeekOrigin.Begin);
                        using (StreamReader sr = new StreamReader(stream))
                        {
                            string xmlData = sr.ReadToEnd();
                            // The encrypted text replaces the file's earlier content;
                            // GetAdHocExclusionData decrypts this same file.
                            xmlData = GaldaLor.eSOW.Library.EncryptDecrypt.Encrypt(xmlData);
                            File.WriteAllText(AdHoc_Exclusion_Xml_File_Path, xmlData);
                        }
                    }
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        /// <summary>
        /// Gets the Assumptions
        /// </summary>
        /// <returns>Data Table</returns>
        public GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable GetAdHocAssumptionData()
        {
            try
            {
                // A fresh table on each call, as in GetAdHocExclusionData.
                _adHocAssumptionDataTable = new GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable();
                string decrptedXmlData = EncryptDecrypt.DecryptFile(AdHoc_Assumption_Xml_File_Path);

                // An empty decrypted string yields an empty table without calling ReadXml.
                if (decrptedXmlData != "")
                {
                    byte[] xmlDataInBytes = Encoding.Unicode.GetBytes(decrptedXmlData);
                    using (MemoryStream myStream = new MemoryStream(xmlDataInBytes))
                    {
                        _adHocAssumptionDataTable.ReadXml(myStream);
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
            return _adHocAssumptionDataTable;

        }

        /// <summary>
        /// Saves the Assumptions
        /// </summary>
        /// <param name="dataTable"></param>
        /// <returns>bool value</returns>
        public bool SaveAdHocAssumptionData(GaldaLor.eSOW.Schema.adhocassumptions.adhocassumptionDataTable dataTable)
        {
            try
            {
                // A null table returns false and leaves the file as it is; otherwise the whole
                // file is replaced.
                if (dataTable != null)
                {
                    using (MemoryStream stream = new MemoryStream())
                    {
                        dataTable.WriteXml(stream);
                        // Rewinds after WriteXml so the reader gets the full XML rather than
                        // nothing.
                        stream.Seek(0, SeekOrigin.Begin);
                        using (StreamReader sr = new StreamReader(stream))
                        {
                            string xmlData = sr.ReadToEnd();
                            xmlData = GaldaLor.eSOW.Library.EncryptDecrypt.Encrypt(xmlData);
                            File.WriteAllText(AdHoc_Assumption_Xml_File_Path, xmlData);
                        }
                    }
                    return true;
                }
                else
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }

        }

        #endregion
    }
}
