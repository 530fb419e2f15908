/*
 * Turns a project's exceptions DataSet into a spreadsheet file by running it through a stylesheet.
 * It also builds the full paths of that stylesheet and of the exclusion and assumption XML files
 * from the application base path. ExportExceptionsToExcel reads ProjectExceptionXsltPath on each
 * call, so the stylesheet is loaded from disk for every export. Each manager starts with its own
 * empty ProjectExceptions entity.
 */
using System;
using System.Xml;
using System.Data;
using System.IO;
using System.Xml.Xsl;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.DataAccessComponent;
using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW.Manager
{
    public class ProjectExceptionsManager
    {
        #region Private variables
        private ManagerClass managerClass;
        #endregion

        #region Public variables
        public GaldaLor.eSOW.Entity.ProjectExceptions ProjectExceptions = new GaldaLor.eSOW.Entity.ProjectExceptions();
        #endregion

        #region Constructor
        public ProjectExceptionsManager(ManagerClass _manager)
        {
            managerClass = _manager;
        }
        #endregion
        public string ProjectExceptionXsltPath
        {
            get
            {
               
                return Common.GetBasePath + Properties.FilePath.PROJECT_EXCEPTION_XSLT;
            }
        }
        /// <summary>
        /// Wraps the DataSet in an XmlDataDocument so the stylesheet sees its tables and rows as
        /// XML. It passes the project name as the stylesheet parameter project_name, with no
        /// namespace, and writes the result to fileName, replacing any existing file. Returns true
        /// once the transform completes; any failure reaches the caller as an exception.
        /// </summary>
        public bool ExportExceptionsToExcel(DataSet _dsData, string fileName, string _projectName)
        {
            try
            {
                StreamWriter sw = null;
                XmlDataDocument xml = new XmlDataDocument(_dsData);
                XslCompiledTransform xslt = new XslCompiledTransform();
                XsltSettings settings = new XsltSettings();
                XsltArgumentList args = new XsltArgumentList();
                args.AddParam("project_name", "", _projectName);
                // Lets the stylesheet call document() to pull in other XML files while it
                // transforms.
                settings.EnableDocumentFunction = true;

                xslt.Load(ProjectExceptionXsltPath, settings, null);
                sw = new StreamWriter(fileName);
                try
                {
                    xslt.Transform(xml, args, sw);
                }
                finally
                {
                    sw.Close();
                }
                sw = null;
                xslt = null;
                xml = null;
                return true;
            }
            catch (Exception _ex)
            {
                throw _ex;
            }
        }
        public string Exclusion_Xml_File_Path
        {
            get 
            { 
              
                return Common.GetBasePath + Properties.FilePath.JUNCTION_EXCLUSION_FILE_PATH; 
            }
        }
        public string Assumption_Xml_File_Path
        {
            get
            {
             
                return Common.GetBasePath + Properties.FilePath.JUNCTION_ASSUMPTION_FILE_PATH;
            }
        }
    }
}
