/*
 * Describes one customer project with its sales and scheduling details, customer, notes, scenarios
 * and attachments. The constructor creates the customer and both collections and assigns a fresh
 * GUID. Equals and GetHashCode rest on that GUID alone, so collection lookups and removals match
 * by GUID. View state and the export list are marked XmlIgnore and are not saved.
 */
#region using

using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Xml.Serialization;

#endregion

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    [Serializable]
    public class Project
    {
        private bool isSelected = false;
        private bool isExpanded = false;

        public Project()
        {
            this.Customer = new Customer();
            Scenarios = new ObservableCollection<ScenarioMetadata>();
            Attachments = new ObservableCollection<Attachment>();
            // XmlSerializer builds objects through this constructor and then assigns the stored
            // properties, so a loaded project ends up with its saved GUID rather than this new
            // one.
            GUID = Guid.NewGuid().ToString();
        }

        public string GUID { get; set; }

        public string Name { get; set; }

        public string CustomerName { get; set; }

        public string OpportunityID { get; set; }

        public string SalesOrderNumber { get; set; }

        public DateTime? ImplementationDate { get; set; }

        public DateTime? GoLiveDate { get; set; }

        public string PSAProjectNumber { get; set; }

        public Customer Customer { get; set; }

        public string Notes { get; set; }

        [XmlIgnore]
        public bool IsSelected
        {
            get { return isSelected; }
            set
            {
                if (isSelected != value)
                {
                    isSelected = value;
                }
            }
        }

        [XmlIgnore]
        public bool IsExpanded
        {
            get { return isExpanded; }
            set
            {
                if (isExpanded != value)
                {
                    isExpanded = value;
                }
            }
        }

        public ObservableCollection<ScenarioMetadata> Scenarios { get; set; }

        public ObservableCollection<Attachment> Attachments { get; set; }

        /// <summary>
        /// Not created by the constructor, so it stays null until a caller assigns a list.
        /// </summary>
        [XmlIgnore]
        public List<Attachment> AttachmentsToExport { get; set; }

        public void AddScenario(ScenarioMetadata scenario)
        {
            Scenarios.Add(scenario);
        }

        public void RemoveScenario(ScenarioMetadata scenario)
        {
            // ObservableCollection.Remove finds the item through Equals, so any instance with the
            // same GUID is removed; when nothing matches, Remove returns false, which is discarded
            // here.
            Scenarios.Remove(scenario);
        }

        public void AddAttachment(Attachment atachment)
        {
            Attachments.Add(atachment);
        }

        public void RemoveAttachment(Attachment atachment)
        {
            Attachments.Remove(atachment);
        }

        public override bool Equals(object obj)
        {
            var otherProject = obj as Project;
            if (otherProject == null)
            {
                return false;
            }

            return GUID.Equals(otherProject.GUID);
        }

        public override int GetHashCode()
        {
            // With a starting hash of 13 and h as the GUID string's hash, the result is 91 + h,
            // wrapping on overflow instead of throwing.
            unchecked // Overflow is fine, just wrap
            {
                int hash = 13;
                hash = hash * 7 + GUID.GetHashCode();

                return hash;
            }
        }
    }
}
