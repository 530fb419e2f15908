/*
 * Holds one storage snapshot's month, day, time, name, and mirror and vault flags, with methods
 * that read them from and write them to XML. ReadXml takes each value from a same-named attribute
 * on the reader's current node, converting Day and the flags. WriteXml emits each value as a
 * same-named attribute holding its string form.
 */
using System;
using System.Xml.Serialization;
using System.Xml;

namespace GaldaLor.Synergy.Model.Portability
{
    [Serializable]
    public class SnapShotInfo
    {
        public string Month { get; set; }

        public int Day { get; set; }

        public string Time { get; set; }

        public string Name { get; set; }

        public bool SnapMirror { get; set; }
        public bool SnapVault { get; set; }

        public System.Xml.Schema.XmlSchema GetSchema()
        {
            return null;
        }

        public void ReadXml(System.Xml.XmlReader reader)
        {
            // A missing attribute makes the indexer return null, and ToString then throws. Day
            // accepts only integer text, and the flags accept only "True" or "False" in any case;
            // other text makes Convert throw FormatException.
            this.Month = reader["Month"].ToString();
            this.Day = Convert.ToInt32(reader["Day"].ToString());
            this.Time = reader["Time"].ToString();
            this.Name = reader["Name"].ToString();
            this.SnapMirror = Convert.ToBoolean(reader["SnapMirror"].ToString());
            this.SnapVault = Convert.ToBoolean(reader["SnapVault"].ToString());
        }

        public void WriteXml(System.Xml.XmlWriter writer)
        {
            // Month, Time and Name must be non-null or these ToString calls throw. The flags are
            // written as "True" or "False", which Convert.ToBoolean reads back.
            writer.WriteAttributeString("Month", this.Month.ToString());
            writer.WriteAttributeString("Day", this.Day.ToString());
            writer.WriteAttributeString("Time", this.Time.ToString());
            writer.WriteAttributeString("Name", this.Name.ToString());
            writer.WriteAttributeString("SnapMirror", this.SnapMirror.ToString());
            writer.WriteAttributeString("SnapVault", this.SnapVault.ToString());
        }
    }
}
