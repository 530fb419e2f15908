/*
 * Keeps the exclusions and assumptions of a statement of work as two ordered lists that
 * XmlSerializer saves under a ProjectExceptions root element, each list as a wrapper element named
 * after its field. Both lists are created empty by their initializers, so callers can add entries
 * at once, and an untouched object saves two empty wrappers.
 */
using System.Collections.Generic;
using System.Xml.Serialization;
namespace GaldaLor.eSOW.Entity
{
    [XmlRoot]
    public class ProjectExceptions : BaseEntity<ProjectExceptions>
    {
        /// <summary>
        /// On load, XmlSerializer appends the saved entries to these freshly created lists, so
        /// after loading they hold exactly the saved entries in their saved order.
        /// </summary>
        public List<ListOfExclusions> listOfExclusions = new List<ListOfExclusions>();
        public List<ListOfAssumptions> listOfAssumptions = new List<ListOfAssumptions>();
        public ProjectExceptions()
        {

        }
        /// <summary>
        /// An exclusion carries both an Exclusion_Id and an ExclusionNumber as separate strings;
        /// nothing here keeps either unique or renumbers entries when one is removed from the list.
        /// </summary>
        [XmlInclude(typeof(ListOfExclusions))]
        public class ListOfExclusions
        {
            private string _exclusionId;
            private string _exclusionNumber;
            private string _exclusionDetails;
            public ListOfExclusions()
            {

            }
            /// <summary>
            /// Positional strings in id, number, details order, assigned through the properties
            /// since each parameter hides the matching field.
            /// </summary>
            public ListOfExclusions(string _exclusionId, string _exclusionNumber, string _exclusionDetails)
            {
                Exclusion_Id = _exclusionId;
                ExclusionNumber = _exclusionNumber;
                ExclusionDetails = _exclusionDetails;
            }
            public string Exclusion_Id
            {
                get
                {
                    return _exclusionId;
                }
                set
                { _exclusionId = value; }

            }
            public string ExclusionNumber
            {
                get
                {
                    return _exclusionNumber;
                }
                set
                {
                    _exclusionNumber = value;
                }

            }
            public string ExclusionDetails
            {
                get
                {
                    return _exclusionDetails;
                }
                set
                {
                    _exclusionDetails = value;
                }
            }
        }
        /// <summary>
        /// Mirrors ListOfExclusions for assumptions: Assumption_Id and AssumptionNumber are kept as
        /// given and never checked for duplicates.
        /// </summary>
        [XmlInclude(typeof(ListOfAssumptions))]
        public class ListOfAssumptions
        {
            private string _assumptionId;
            private string _assumptionNumber;
            private string _assumptionDetails;
            public ListOfAssumptions()
            {

            }
            public ListOfAssumptions(string _assumptionId, string _assumptionNumber, string _assumptionDetails)
            {
                Assumption_Id = _assumptionId;
                AssumptionNumber = _assumptionNumber;
                AssumptionDetails = _assumptionDetails;
            }
            public string Assumption_Id
            {
                get
                {
                    return _assumptionId;
                }
                set
                {

                    _assumptionId = value;
                }
            }
            public string AssumptionNumber
            {
                get
                {
                    return _assumptionNumber;
                }
                set
                {
                    _assumptionNumber = value;
                }
            }
            public string AssumptionDetails
            {
                get
                {
                    return _assumptionDetails;
                }
                set
                {
                    _assumptionDetails = value;
                }
            }
        }
    }
}
