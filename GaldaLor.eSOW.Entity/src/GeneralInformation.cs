/*
 * Collects the general details of a statement of work (customer, project, sales team and a list of
 * contacts) into one object that XmlSerializer saves and reloads under a GeneralInformation root
 * element. The three detail groups and the contacts list are public fields created by their
 * initializers, so they are never null after construction, and each serializes as a child element
 * named after the field. Text values are strings stored as given, while the sales-team values are
 * integers that default to zero. Public member names, including the lowercase typeOfProject and
 * opportunityID, are the XML element names, so renaming one changes the saved format.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
namespace GaldaLor.eSOW.Entity
{
    [XmlRoot]
    public class GeneralInformation : BaseEntity<GeneralInformation>
    {        
        /// <summary>
        /// Each field becomes a child element named CustomerInfo, ProjectInfo or SalesTeamInfo; on
        /// load, XmlSerializer builds each group through its parameterless constructor and public
        /// setters.
        /// </summary>
        public CustomerInformation CustomerInfo = new CustomerInformation();
        public ProjectInformation ProjectInfo = new ProjectInformation();
        public SalesTeamInformation SalesTeamInfo = new SalesTeamInformation();
        /// <summary>
        /// Serializes as a ContactsList element holding one ContactInformation element per entry,
        /// in list order. On load, XmlSerializer adds the saved entries to the list created here,
        /// which starts empty, so the loaded list matches the saved one; an empty list is written
        /// as an empty element and reloads as an empty list.
        /// </summary>
        public List<ContactInformation> ContactsList = new List<ContactInformation>();
        /// <summary>
        /// XmlSerializer needs this parameterless constructor; the field initializers run before
        /// it, so the groups and the list already exist when its empty body runs.
        /// </summary>
        public GeneralInformation()
        {

        }

        /// <summary>
        /// A single contact; nothing enforces a unique Name or Email, so duplicate contacts are
        /// kept and saved as separate entries.
        /// </summary>
        [XmlInclude(typeof(ContactInformation))]
        public class ContactInformation
        {
            private string _name;
            private string _jobtile;
            private string _email;
            private string _phone;
            private string _contactType;

            public ContactInformation()
            {
            }
            /// <summary>
            /// Parameters come in the order name, job title, email, phone, contact type, while the
            /// body assigns them in a different order. Each value still reaches its matching
            /// property, and because all five are strings, a caller that swaps arguments gets no
            /// compile error.
            /// </summary>
            public ContactInformation(string _name, string _jobtile, string _email, string _phone, string _contactType)
            {
                this.Name = _name;
                this.Email = _email;
                this.JobTitle = _jobtile;
                this.ContactType = _contactType;
                this.Phone = _phone;
            }
            /// <summary>
            /// ContactType is free text; no set of allowed values is checked here.
            /// </summary>
            public string ContactType
            {
                get
                {
                    return _contactType;
                }
                set
                {
                    _contactType = value;
                }
            }
            public string Name
            {
                get
                {
                    return _name;
                }
                set
                {
                    _name = value;
                }
            }
            public string JobTitle
            {
                get
                {
                    return _jobtile;
                }
                set
                {
                    _jobtile = value;
                }
            }
            public string Email
            {
                get
                {
                    return _email;
                }
                set
                {
                    _email = value;
                }
            }
            public string Phone
            {
                get
                {
                    return _phone;
                }
                set
                {
                    _phone = value;
                }
            }
        }
        /// <summary>
        /// Customer company and address as separate strings; with only the parameterless
        /// constructor, callers fill the group one setter at a time.
        /// </summary>
        [XmlInclude(typeof(CustomerInformation))]
        public class CustomerInformation
        {
            private string _companyId;
            private string _companyName;
            private string _street;
            private string _city;
            private string _state;
            private string _zip;
            private string _country;

            /// <summary>
            /// Only constructor, required by XmlSerializer; every field starts null and is omitted
            /// from the XML until set.
            /// </summary>
            public CustomerInformation()
            {
            }
            public string CompanyId
            {
                get
                {
                    return _companyId;
                }
                set
                {
                    _companyId = value;
                }
            }
            public string CompanyName
            {
                get
                {
                    return _companyName;
                }
                set
                {
                    _companyName = value;
                }
            }
            public string Street
            {
                get
                {
                    return _street;
                }
                set
                {
                    _street = value;
                }
            }
            public string City
            {
                get
                {
                    return _city;
                }
                set
                {
                    _city = value;
                }
            }
            public string State
            {
                get
                {
                    return _state;
                }
                set
                {
                    _state = value;
                }
            }

            public string Zip
            {
                get
                {
                    return _zip;
                }
                set
                {
                    _zip = value;
                }
            }
            public string Country
            {
                get
                {
                    return _country;
                }
                set
                {
                    _country = value;
                }
            }
        }
        /// <summary>
        /// Project identifiers and status as independent strings; WorkflowStatus is plain text, and
        /// no move between statuses is checked here.
        /// </summary>
        [XmlInclude(typeof(ProjectInformation))]
        public class ProjectInformation
        {
            private string _workflowStatus;
            private string _projectname;
            private string _typeOfProject;
            private string _salesOrderNumber;
            private string _psaProjectNumber;
            private string _opportunityID;
            private string _quoteNumber;
            public ProjectInformation()
            {
            }
            public string WorkflowStatus
            {
                get
                {
                    return _workflowStatus;
                }
                set
                {
                    _workflowStatus = value;
                }
            }
            public string ProjectName
            {
                get
                {
                    return _projectname;
                }
                set
                {
                    _projectname = value;
                }
            }
            /// <summary>
            /// The lowercase name is used verbatim as the XML element name, so changing its case
            /// would make XML saved with typeOfProject lose this value on load.
            /// </summary>
            public string typeOfProject
            {
                get
                {
                    return _typeOfProject;
                }
                set
                {
                    _typeOfProject = value;
                }
            }
            public string SalesOrderNumber
            {
                get
                {
                    return _salesOrderNumber;
                }
                set
                {
                    _salesOrderNumber = value;
                }
            }
            public string PSAProjectNumber
            {
                get
                {
                    return _psaProjectNumber;
                }
                set
                {
                    _psaProjectNumber = value;
                }
            }
            /// <summary>
            /// Same case rule as typeOfProject: the element is written and read exactly as
            /// opportunityID.
            /// </summary>
            public string opportunityID
            {
                get
                {
                    return _opportunityID;
                }
                set
                {
                    _opportunityID = value;
                }
            }
            public string QuoteNumber
            {
                get
                {
                    return _quoteNumber;
                }
                set
                {
                    _quoteNumber = value;
                }
            }

        }
        /// <summary>
        /// Sales-team placement as four integers; being value types they always serialize, so an
        /// unset team writes 0 for each, and XML missing an element loads 0 for it.
        /// </summary>
        [XmlInclude(typeof(SalesTeamInformation))]
        public class SalesTeamInformation
        {
            private int _geo;
            private int _area;
            private int _region;
            private int _district;

            public SalesTeamInformation()
            {
            }
            /// <summary>
            /// Element text that is not a valid integer makes XmlSerializer fail the whole
            /// GeneralInformation load rather than skip the value.
            /// </summary>
            public int Geo
            {
                get
                {
                    return _geo;
                }
                set
                {
                    _geo = value;
                }
            }
            public int Area
            {
                get
                {
                    return _area;
                }
                set
                {
                    _area = value;
                }
            }
            public int Region
            {
                get
                {
                    return _region;
                }
                set
                {
                    _region = value;
                }
            }
            public int District
            {
                get
                {
                    return _district;
                }
                set
                {
                    _district = value;
                }
            }
        }
    }
}
