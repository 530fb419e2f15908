/*
 * Keeps two note tables for a project. CurrentProjectNotes is edited row by row, and after every
 * add or remove ProjectNoteDT is replaced with an accepted copy of it, so ProjectNoteDT reflects
 * the current notes only as of the latest edit. Separately, ExportNoteToExcel runs a whole DataSet
 * through the notes stylesheet into a file, passing the project name as a stylesheet parameter.
 */
using System.Diagnostics.CodeAnalysis;
using GaldaLor.eSOW.DataAccessComponent;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Schema;
using System.Data;
using System;
using System.IO;
using System.Xml.Xsl;
using System.Xml;
using System.Resources;


namespace GaldaLor.eSOW.Manager
{
    /// <summary>
    /// Description:  This class is to manage project notepad data
    ///               for the eSOW application.
    /// </summary>
    public class ProjectNotesManager
    {
        #region " Member Variables "
        private ManagerClass managerClass;
        /// <summary>
        /// Snapshot replaced after each edit; changes made to it are not copied back into the
        /// current notes.
        /// </summary>
        private ProjectNotes.ProjectNoteDataTable _projectNoteDT = new ProjectNotes.ProjectNoteDataTable();
        /// <summary>
        /// Live table that ProjectNotes adds rows to or removes rows from.
        /// </summary>
        private ProjectNotes.ProjectNoteDataTable _currentProjectNotes = new ProjectNotes.ProjectNoteDataTable();
        
        #endregion

        #region " Constructors"
        /// <summary>
        /// Constructors
        /// </summary>
        public ProjectNotesManager(ManagerClass _manager)
        {
            this.managerClass = _manager;
        }
        #endregion

        #region " Properties "

        #region " File Paths "

        // File path definition
        public string NOTE_TYPE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.NOTE_TYPE_FILE_PATH;
            }
        }

        public string PROJECT_NOTE_FILE_PATH
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.PROJECT_NOTE_FILE_PATH;
            }
        }
        public string Project_Notes_Xslt_File_Path
        {
            get
            {
                return Common.GetBasePath + Manager.Properties.FilePath.PROJECT_NOTES_XSLT;
            }
        }

        #endregion
        public ProjectNotes.ProjectNoteDataTable ProjectNoteDT
        {
            get { return _projectNoteDT; }
            set { _projectNoteDT = value; }
        }

        public ProjectNotes.ProjectNoteDataTable CurrentProjectNotes
        {
            get { return _currentProjectNotes; }
            set { _currentProjectNotes = value; }
        }
        #endregion
        /// <param name="shouldAdd">weatehr to add or remove</param>

        public void ProjectNotes(ProjectNotes.ProjectNoteRow projectNoteRow, bool shouldAdd)
        {
            // The row must belong to this table's schema, because a row created by a different
            // table cannot be added.
            if (shouldAdd)
            {
                CurrentProjectNotes.AddProjectNoteRow(projectNoteRow);
            }
            else
            {
                // The generated remove call takes the row out of the table outright rather than
                // marking it Deleted.
                CurrentProjectNotes.RemoveProjectNoteRow(projectNoteRow);
            }
            // Copy keeps the typed table class, which the cast relies on. The copy is independent,
            // so it changes only on the next call.
            ProjectNoteDT = (ProjectNotes.ProjectNoteDataTable)CurrentProjectNotes.Copy();
            ProjectNoteDT.AcceptChanges();
        }
        /// <summary>
        /// Returns true after writing the file, and lets any load, transform or write failure
        /// propagate to the caller.
        /// </summary>
        public bool ExportNoteToExcel(DataSet _dsData, string _filePath, string _projectName)
        {
            try
            {
                System.IO.StreamWriter sw = null;
                XmlDataDocument oDataDoc = new XmlDataDocument(_dsData);
                XslCompiledTransform oTransform = new XslCompiledTransform();
                XsltSettings oXslSettings = new XsltSettings();
                XsltArgumentList oXslArg = new XsltArgumentList();
                // An empty name falls back to the current project name without its version.
                if (_projectName == string.Empty)
                {
                    oXslArg.AddParam("project_name", "", Common.ProjectNameWithoutVersion);
                }
                else
                {
                    oXslArg.AddParam("project_name", "", _projectName);
                }
                // Lets the stylesheet load other XML documents through document().
                oXslSettings.EnableDocumentFunction = true;
                oTransform.Load(Project_Notes_Xslt_File_Path, oXslSettings, null);
                // The writer creates the file or overwrites an existing one at the given path.
                using (sw = new StreamWriter(_filePath))
                {
                    oTransform.Transform(oDataDoc, oXslArg, sw);
                }
                oTransform = null;
                oDataDoc = null;
                return true;
            }
            catch (System.Exception ex)
            {
                // Rethrowing with "throw ex" resets the exception's stack trace to this line.
                throw ex;
            }
        }
    }
}
