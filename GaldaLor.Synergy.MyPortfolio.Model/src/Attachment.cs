/*
 * Describes one file attached to a support ticket by its path, with a GUID made at construction
 * and a name and size that are read from that path each time they are asked for.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;
    using System.Xml.Serialization;
    using System.IO;

    /// <summary>
    /// Represents a document attached to a SR, support ticket.
    /// </summary>
    [Serializable()]
    public class Attachment
    {

        public Attachment()
        {
            IsSelected = false;
            GUID = Guid.NewGuid().ToString();
        }

        #region Model Objects

        public string GUID { get; set; }

        public string FileName 
        {
            get
            {
                return System.IO.Path.GetFileName(this.FilePath);
            }
        }

        public string FilePath { get; set; }

        /// <summary>
        /// XmlIgnore keeps the selection flag out of XML serialization, so a reloaded attachment
        /// starts unselected through the constructor.
        /// </summary>
        [XmlIgnore]
        public bool IsSelected { get; set; }

        public long SizeInByte 
        {
            get
            {
                // Size is read from disk on every get, and a missing file gives 0 rather than an
                // exception.
                if (!File.Exists(this.FilePath))
                    return 0;

                var file = new System.IO.FileInfo(FilePath);

                return file.Length;
            }
        }

        #endregion //Model Objects

    }
}
