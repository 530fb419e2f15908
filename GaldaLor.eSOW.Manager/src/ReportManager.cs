/*
 * Builds full paths to report templates, stylesheets, legal texts and the report output folder by
 * joining a root from Common with a relative entry from FilePath. Every property is static and
 * recomputes its path on each read, so nothing is cached here. Only the resource-type path varies
 * by language, and only the output folder touches the disk. Reports stores nothing itself; it
 * passes straight through to ProjectManager.Report.
 */
using System;
using System.Collections.Generic;

using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Library.Enumerations;

using System.IO;
using System.Xml.XPath;

using System.Xml.Xsl;
using GaldaLor.eSOW.Library;


using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.Manager.Properties;
using System.Security;
using System.Xml.Schema;
using GaldaLor.eSOW.Schema;
namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// Provides the paths of the report templates, legal texts and the report output folder.
    /// </summary>
    public class ReportManager
    {

        /// <summary>
        /// To Get Resource Type File Path.
        /// </summary> 
        public static string RESOURCETYPE_FILE_PATH
        {
            get
            {
                // Only this path varies by language: English uses the base file as it is, and
                // every other CurrentLanguage value sends the joined path through
                // Common.GetCultureSpecificPath.
                if (Common.CurrentCulture == CurrentLanguage.English)
                {
                    return Common.GetBasePath + FilePath.RESOURCETYPE_FILE_PATH;
                }
                else
                {
                    return Common.GetCultureSpecificPath(Common.GetBasePath + FilePath.RESOURCETYPE_FILE_PATH);
                }
            }
        }

        /// <summary>
        /// To Get Deliverables List File Path.
        /// </summary> 
        public static string DELIVERABLESLIST_FILE_PATH
        {
            get
            {
                // The result is the two strings back to back with no separator added, as in every
                // path property here, so the root and the FilePath entry must already fit
                // together.
                return Common.GetBasePath + FilePath.DELIVERABLESLIST_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get Existing Output Path
        /// </summary>
        public static string OUTPUT_FOLDER_PATH
        {
            get
            {
                // Unlike the template paths, this uses the local root and adds the name of the
                // current culture's enum member as a last folder; with English the folder ends in
                // "\English".
                string _outputfolder = Common.GetLocalPath + FilePath.OUTPUT_FOLDER_PATH + "\\" + Enum.GetName(typeof(CurrentLanguage), Common.CurrentCulture);
                // The check runs on every read, and Directory.CreateDirectory also creates missing
                // parent folders, so callers get a folder that exists unless creation throws.
                if(!Directory.Exists(_outputfolder))
                    Directory.CreateDirectory(_outputfolder);
                return _outputfolder;
            }
        }

        /// <summary>
        /// To Get Project Plan Format Path. 
        /// </summary>
        public static string PROJECTPLAN_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.PROJECTPLAN_FILE_PATH;
            }
        }

        /// <summary>
        /// To Work Order Format File Path.
        /// </summary>
        public static string WORKORDER_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.WORKORDER_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get Statement Of Work Format File Path
        /// </summary>
        public static string STATEMENT_OF_WORK_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.STATEMENTOFWORK_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get Financial Summary Format File Path.
        /// </summary>
        public static string FINANCIAL_SUMMARY_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.FiNANCIAL_SUMMARY_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get Proposal Format File Path
        /// </summary>
        public static string PROPOSAL_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.PROPOSAL_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get VALDERA SOW File Path
        /// </summary>
        public static string VALDERA_SOW_LEGAL_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.USPS_SOW_Legal_FILE_PATH;
            }
        }

        /// <summary>
        /// To Get Americas SOW Legal File Path
        /// </summary>
        public static string AMERICAS_SOW_LEGAL_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.AMERICAS_SOW_LEGAL;
            }
        }

        /// <summary>
        /// To Get Germany SOW Legal File Path
        /// </summary>
        public static string GERMANY_SOW_LEGAL_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.GERMANY_SOW_LEGAL;
            }
        }

        /// <summary>
        /// To Get English SOW Legal File Path
        /// </summary>
        public static string ENGLSIH_SOW_LEGAL_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + FilePath.ENGLSIH_SOW_LEGAL ;
            }
        }


        /// <summary>
        /// To Get Active Reports.
        /// </summary> 
        public static string[] Reports
        {
            get
            {
                // Getter and setter both go to ProjectManager.Report, so a list set through either
                // name is the one read back through the other.
                return ProjectManager.Report;
            }
            set
            {
                ProjectManager.Report = value;
            }
        }

        /// <summary>
        /// To Get HTMLToWordML Xsl File Path
        /// </summary>
        public static string HTML_TO_WORDML_FILE_PATH
        {
            get
            {
                // Same base-path join as the templates above; the target is the stylesheet used
                // for HTML to WordML conversion.
                return Common.GetBasePath + FilePath.HTML_TO_WORDML_FILE_PATH;
            }
        }
    }
}
