/*
 * Holds one statement-of-work project: three section objects created up front, plus a note list
 * and a scope document reached through properties. The properties store and return the caller's
 * references directly. Public fields and read/write properties are the members an XmlSerializer
 * reads and writes.
 */
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace GaldaLor.eSOW.Entity
{
    /// <summary>
    /// The SOW project.
    /// </summary>
    [XmlRoot()]
    public class SOWProject : BaseEntity<GeneralInformation>
    {
        // The o general information.
        public GeneralInformation oGeneralInformation = new GeneralInformation();

        // The o project details.
        public ProjectDetails oProjectDetails = new ProjectDetails();

        // The o project exceptions.
        public ProjectExceptions oProjectExceptions = new ProjectExceptions();

        /// <summary>
        /// The project notes.
        /// </summary>
        [XmlArray("ProjectNoteList")]
        [XmlArrayItem("ProjectNote")]
        List<ProjectNote> projectnotes = new List<ProjectNote>();

        /// <summary>
        /// The project scope.
        /// </summary>
        XmlDocument docProjectscope = new XmlDocument();

        /// <summary>
        /// Initializes a new instance of the <see cref="SOWProject"/> class.
        /// </summary>
        public SOWProject()
            : base()
        {

        }

        public List<ProjectNote> ProjectNotes
        {
            get { return projectnotes; }
            // Keeps the given list itself rather than a copy, so the caller's later edits show
            // here; assigning null makes the getter return null.
            set { projectnotes = value; }
        }

        public XmlDocument ProjectScope
        {
            get { return docProjectscope; }
            // Swaps in the caller's document by reference; a new instance otherwise starts with an
            // empty document, not null.
            set { docProjectscope = value; }
        }
    }
}
