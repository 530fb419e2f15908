/*
 * Keeps a project note's type, title and details for runtime serialization through ISerializable
 * rather than XmlSerializer: GetObjectData writes the three strings under fixed keys, and the
 * special constructor reads the same keys back.
 */
using System;
using System.Runtime.Serialization;
namespace GaldaLor.eSOW.Entity
{
    [Serializable]
    public class ProjectNote :ISerializable
    {
        /// <summary>
        /// The fields start as empty strings, so a note made with the parameterless constructor
        /// saves three empty values.
        /// </summary>
        private string _projectType = "";
        private string _projectTitle = "";
        private string _projectDetails = "";
        public ProjectNote()
        {

        }

        #region ISerializable Members
        public void GetObjectData(SerializationInfo info, StreamingContext ctxt)
        {
            info.AddValue("ProjectType", ProjectType);
            info.AddValue("ProjectTitle", ProjectTitle);
            info.AddValue("ProjectDetails", ProjectDetails);
        }

        /// <summary>
        /// Called by the formatter on deserialization; key names must match those in GetObjectData
        /// exactly, since a missing key makes GetValue throw SerializationException.
        /// </summary>
        public ProjectNote(SerializationInfo info, StreamingContext ctxt)
        {
            this.ProjectType = (string)info.GetValue("ProjectType", typeof(string));
            this.ProjectTitle = (string)info.GetValue("ProjectTitle", typeof(string));
            this.ProjectDetails = (string)info.GetValue("ProjectDetails", typeof(string));
        }
        #endregion

        public string ProjectType
        {
            get
            {
                return _projectType;
            }
            set
            {
                _projectType = value;
            }
        }

        public string ProjectTitle
        {
            get
            {
                return _projectTitle;
            }
            set
            {
                _projectTitle = value;
            }
        }

        public string ProjectDetails
        {
            get
            {
                return _projectDetails;
            }
            set
            {
                _projectDetails = value;
            }
        }
    }
}
