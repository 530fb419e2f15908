/*
 * Holds the project-detail section of a statement of work: service-order terms, the chosen SOW
 * type, schedule dates, purchase source, a site, summary texts, objectives and goals, plus lists
 * of sites and consulting solution types. XmlSerializer writes it under a ProjectDetails root
 * element, with each public field becoming a child element of the same name. Every group and list
 * is created by a field initializer, so none is null after construction. Each nested type has the
 * parameterless constructor XmlSerializer needs and a constructor that sets every value. All
 * values are strings stored verbatim, with no parsing of dates, percentages or discounts.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
namespace GaldaLor.eSOW.Entity
{
    [XmlRoot]
    public class ProjectDetails : BaseEntity<ProjectDetails>
    {
        public ServiceOrderRequirements serviceOrderRequirements = new ServiceOrderRequirements();
        public SowType sowType = new SowType();
        public ScheduleOfPerformance scheduleOfPerformance = new ScheduleOfPerformance();
        public PurchasedFrom purchasedFrom = new PurchasedFrom();
        /// <summary>
        /// A single site kept alongside listSite; the two are saved as separate elements, and
        /// nothing here copies one into the other or requires the single site to appear in the
        /// list.
        /// </summary>
        public SiteOfProfessionalServicePerformance siteOfProfessionalServicePerformance = new SiteOfProfessionalServicePerformance();
        public ExecutiveSummary executiveSummary = new ExecutiveSummary();
        public BusinessObjectives businessObjectives = new BusinessObjectives();

        public ProjectGoals projectGoals = new ProjectGoals();

        /// <summary>
        /// Lists serialize as a wrapper element named after the field, holding one element per item
        /// named after the item type, e.g. listSite with SiteOfProfessionalServicePerformance
        /// children; item order is preserved across save and load.
        /// </summary>
        public List<SiteOfProfessionalServicePerformance> listSite = new List<SiteOfProfessionalServicePerformance>();
        /// <summary>
        /// This field is a list: its wrapper element is consultingSolutionType and each entry is a
        /// ConsultingSolutionType element, the two names differing only in case.
        /// </summary>
        public List<ConsultingSolutionType> consultingSolutionType = new List<ConsultingSolutionType>();
        /// <summary>
        /// Parameterless constructor for XmlSerializer; the initializers have already created every
        /// group and an empty list for each collection.
        /// </summary>
        public ProjectDetails()
        {

        }

        /// <summary>
        /// Ordering terms for the engagement; ZoneDiscount and Currency are text only, so no
        /// discount is applied and no currency code is validated here.
        /// </summary>
        [XmlInclude(typeof(ServiceOrderRequirements))]
        public class ServiceOrderRequirements
        {
            private string _country;
            private string _purchasedOrderIssuedTo;
            private string _applicableTAndC;
            private string _urlLocation;
            private string _zone;
            private string _zoneDiscount;
            private string _currency;
            private string _sowNumber;

            public ServiceOrderRequirements()
            {

            }
            /// <summary>
            /// Eight positional strings; because each parameter hides the field named after it, the
            /// body assigns through the properties, and a swapped argument compiles without
            /// warning.
            /// </summary>
            public ServiceOrderRequirements(string _country, string _purchasedOrderIssuedTo, string _applicableTAndC, string _urlLocation, string _zone, string _zoneDiscount
                , string _currency, string _sowNumber)
            {
                Country = _country;
                PurchasedOrderIssuedTo = _purchasedOrderIssuedTo;
                ApplicableTAndC = _applicableTAndC;
                UrlLocation = _urlLocation;
                Zone = _zone;
                ZoneDiscount = _zoneDiscount;
                Currency = _currency;
                SowNumber = _sowNumber;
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
            public string PurchasedOrderIssuedTo
            {
                get
                {
                    return _purchasedOrderIssuedTo;
                }
                set
                {
                    _purchasedOrderIssuedTo = value;
                }
            }
            public string ApplicableTAndC
            {
                get
                {
                    return _applicableTAndC;
                }
                set
                {
                    _applicableTAndC = value;
                }
            }
            /// <summary>
            /// Stored as given; nothing checks that it is a well-formed address.
            /// </summary>
            public string UrlLocation
            {
                get
                {
                    return _urlLocation;
                }
                set
                {
                    _urlLocation = value;
                }
            }
            public string Zone
            {
                get
                {
                    return _zone;
                }
                set
                {
                    _zone = value;
                }
            }
            public string ZoneDiscount
            {
                get
                {
                    return _zoneDiscount;
                }
                set
                {
                    _zoneDiscount = value;
                }
            }
            public string Currency
            {
                get
                {
                    return _currency;
                }
                set
                {
                    _currency = value;
                }
            }
            public string SowNumber
            {
                get
                {
                    return _sowNumber;
                }
                set
                {
                    _sowNumber = value;
                }
            }

        }

        /// <summary>
        /// Records which radio button was checked as its identifier string, so the saved value is
        /// only meaningful to code that knows those identifiers.
        /// </summary>
        [XmlInclude(typeof(SowType))]
        public class SowType
        {

            private string _checkedRadioButtonId;
            public SowType()
            {
            }
            public SowType(string _checkedRadioButtonId)
            {
                CheckedRadioButtonId = _checkedRadioButtonId;
            }
            public string CheckedRadioButtonId
            {
                get
                {
                    return _checkedRadioButtonId;
                }
                set
                {
                    _checkedRadioButtonId = value;
                }
            }
        }

        /// <summary>
        /// Start and end dates are strings in whatever format the caller supplies; they are not
        /// parsed, and EndDate is never checked against StartDate.
        /// </summary>
        [XmlInclude(typeof(ScheduleOfPerformance))]
        public class ScheduleOfPerformance
        {
            private string _startDate;
            private string _endDate;
            public ScheduleOfPerformance()
            {
            }
            /// <summary>
            /// Sets both dates in one call; passing them reversed still compiles, since both are
            /// strings.
            /// </summary>
            public ScheduleOfPerformance(string _startDate, string _endDate)
            {
                StartDate = _startDate;
                EndDate = _endDate;
            }
            public string StartDate
            {
                get
                {
                    return _startDate;
                }
                set
                {
                    _startDate = value;
                }
            }
            public string EndDate
            {
                get
                {
                    return _endDate;
                }
                set
                {
                    _endDate = value;
                }
            }
        }

        /// <summary>
        /// The property is PurchasedFromStr rather than PurchasedFrom because C# forbids a member
        /// named the same as its enclosing type; the XML element is therefore PurchasedFromStr.
        /// </summary>
        [XmlInclude(typeof(PurchasedFrom))]
        public class PurchasedFrom
        {
            private string _purchasedFrom;
            public PurchasedFrom()
            {
            }
            public PurchasedFrom(string _purchasedFrom)
            {
                PurchasedFromStr = _purchasedFrom;
            }
            public string PurchasedFromStr
            {
                get
                {
                    return _purchasedFrom;
                }
                set
                {
                    _purchasedFrom = value;
                }
            }
        }

        /// <summary>
        /// One entry of the consultingSolutionType list; Primary, Select and Percentage are
        /// strings, so percentages across entries are not summed or limited to 100 here.
        /// </summary>
        [XmlInclude(typeof(ConsultingSolutionType))]
        public class ConsultingSolutionType
        {
            private string _id;
            private string _primary;
            private string _select;
            private string _percentage;

            public ConsultingSolutionType()
            { }
            /// <summary>
            /// These parameter names carry no underscore, so they do not hide the fields and the
            /// body writes the fields directly; the result matches going through the setters, which
            /// only store the value.
            /// </summary>
            public ConsultingSolutionType(string id, string primary, string select, string percentage)
            {
                _id = id;
                _primary = primary;
                _select = select;
                _percentage = percentage;
            }

            public string ID
            {
                get
                {
                    return _id;
                }
                set
                {
                    _id = value;
                }
            }

            public string Primary
            {
                get
                {
                    return _primary;
                }
                set
                {
                    _primary = value;
                }
            }

            /// <summary>
            /// Select is a string, not a bool; whatever marker text the caller uses is saved as is.
            /// </summary>
            public string Select
            {
                get
                {
                    return _select;
                }
                set
                {
                    _select = value;
                }
            }

            public string Percentage
            {
                get
                {
                    return _percentage;
                }
                set
                {
                    _percentage = value;
                }
            }


        }

        /// <summary>
        /// Used both for the single siteOfProfessionalServicePerformance field and for each
        /// listSite entry, so changing its members changes both places in the XML.
        /// </summary>
        [XmlInclude(typeof(SiteOfProfessionalServicePerformance))]
        public class SiteOfProfessionalServicePerformance
        {
            private string _customerSite;
            private string _customerEquipment;
            private string _site;
            public SiteOfProfessionalServicePerformance()
            {
            }
            /// <summary>
            /// Three positional strings assigned through the properties, since the parameters hide
            /// the same-named fields.
            /// </summary>
            public SiteOfProfessionalServicePerformance(string _customerSite, string _customerEquipment, string _site)
            {
                CustomerSite = _customerSite;
                CustomerEquipment = _customerEquipment;
                Site = _site;
            }
            public string CustomerSite
            {
                get
                {
                    return _customerSite;
                }
                set
                {
                    _customerSite = value;
                }
            }
            public string CustomerEquipment
            {
                get
                {
                    return _customerEquipment;
                }
                set
                {
                    _customerEquipment = value;
                }
            }
            public string Site
            {
                get
                {
                    return _site;
                }
                set
                {
                    _site = value;
                }
            }
        }

        /// <summary>
        /// ExecutiveSummary, BusinessObjectives and ProjectGoals each wrap one free-text string in
        /// its own element; XmlSerializer escapes markup characters, so text containing &lt; or
        /// &amp; round-trips.
        /// </summary>
        [XmlInclude(typeof(ExecutiveSummary))]
        public class ExecutiveSummary
        {
            private string _textExecutiveSummary;
            public ExecutiveSummary()
            {
            }
            public ExecutiveSummary(string _textExecutiveSummary)
            {
                TextExecutiveSummary = _textExecutiveSummary;
            }
            public string TextExecutiveSummary
            {
                get
                {
                    return _textExecutiveSummary;
                }
                set
                {
                    _textExecutiveSummary = value;
                }
            }
        }

        [XmlInclude(typeof(BusinessObjectives))]
        public class BusinessObjectives
        {
            private string _textBusinessObjectives;
            public BusinessObjectives()
            {
            }
            public BusinessObjectives(string _textBusinessObjectives)
            {
                TextBusinessObjectives = _textBusinessObjectives;
            }
            public string TextBusinessObjectives
            {
                get
                {
                    return _textBusinessObjectives;
                }
                set
                {
                    _textBusinessObjectives = value;
                }
            }
        }

        [XmlInclude(typeof(ProjectGoals))]
        public class ProjectGoals
        {
            private string _textProjectGoals;
            public ProjectGoals()
            {
            }
            public ProjectGoals(string _textProjectGoals)
            {
                TextProjectGoals = _textProjectGoals;
            }
            public string TextProjectGoals
            {
                get
                {
                    return _textProjectGoals;
                }
                set
                {
                    _textProjectGoals = value;
                }
            }
        }
        
    }
}
