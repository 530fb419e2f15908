/*
 * Gives each saved section a FileName, empty by default, that XmlIgnore keeps in memory only: it
 * is never written to or read back from the XML.
 */
using System.Xml.Serialization;

namespace GaldaLor.eSOW.Entity
{
    public class BaseEntity<T>
    {
        private string _fileName = "";
        public BaseEntity(string fileName)
        {
            FileName = fileName;
        }
        public BaseEntity()
        {
            FileName = "";
        }
        [XmlIgnore()]
        public string FileName
        {
            get
            {
                return _fileName;
            }
            set
            {
                _fileName = value;
            }
        }
    }
}
