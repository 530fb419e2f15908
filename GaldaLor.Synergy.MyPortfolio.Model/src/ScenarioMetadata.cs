/*
 * Describes one scenario's name, summary and last update time, identified by a GUID created in the
 * constructor. Equals and GetHashCode compare GUIDs only, so Project.RemoveScenario matches
 * scenarios by GUID. The selection and expansion flags are not serialized.
 */
#region using

using System;
using System.Xml.Serialization;

#endregion

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    [Serializable]
    public class ScenarioMetadata
    {
        public ScenarioMetadata()
        {
            IsSelected = false;
            GUID = Guid.NewGuid().ToString();
        }

        public string GUID { get; set; }

        public string Name { get; set; }

        public string Summary { get; set; }

        public DateTime LastUpdatedDate { get; set; }

        [XmlIgnore]
        public bool IsSelected { get; set; }

        [XmlIgnore]
        public bool IsExpanded { get; set; }

        public override bool Equals(object obj)
        {
            var otherScenario = obj as ScenarioMetadata;
            if (otherScenario == null)
            {
                return false;
            }

            // GUID is read directly, so both objects need a non-null GUID here.
            return GUID.Equals(otherScenario.GUID);
        }

        public override int GetHashCode()
        {
            unchecked // Overflow is fine, just wrap
            {
                int hash = 13;
                hash = hash * 7 + GUID.GetHashCode();

                return hash;
            }
        }
    }
}
