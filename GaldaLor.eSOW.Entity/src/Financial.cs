/*
 * Holds the financial figures of a statement of work as plain text for XmlSerializer. The
 * serializer writes a Financial root element holding the top-level expense, discount and net-quote
 * values, plus one child element each for the costOfDelivery, listPrice and profitMargin groups.
 * Every amount and percentage is a string, so nothing here parses, totals or checks the numbers;
 * whatever text a caller sets is what gets saved and reloaded. The three groups are created by
 * field initializers, so they are never null after construction. Public member names are the XML
 * element names, so a renamed member no longer picks up values saved under the old name.
 */
using System.Xml.Serialization;
namespace GaldaLor.eSOW.Entity
{
    /// <summary>
    /// With no arguments, XmlRoot names the root element after the class, so saved output starts
    /// with a Financial element; deserializing another section's XML into this type fails on the
    /// root name mismatch.
    /// </summary>
    [XmlRoot]
    public class Financial : BaseEntity<Financial>
    {
        /// <summary>
        /// The backing strings start as null; XmlSerializer leaves null strings out of the output,
        /// so an unset figure is absent from the XML and comes back as null, not as an empty string
        /// or zero.
        /// </summary>
        private string _TravelExpenseCost;
        private string _TravelExpenseRisk;
        private string _OtherExpenseCost;
        private string _OtherExpenseRisk;
        private string _TravelExpenseMargin;
        private string _OtherExpenseMargin;
        private string _AnticipatedSalesDiscount;
        private string _AnticipatedNetQuotePrice;
        private string _AnticipatedNetQuoteMarginAmt;
        private string _AnticipatedNetQuoteMarginPercentage;
        /// <summary>
        /// A bool always serializes, so an unset flag is written as false, and XML without this
        /// element also loads as false.
        /// </summary>
        private bool _EnableRiskMitigation;

        /// <summary>
        /// Public fields serialize as child elements named exactly costOfDelivery, listPrice and
        /// profitMargin; the initializers keep them non-null so callers can set nested values
        /// without creating the groups first.
        /// </summary>
        public CostOfDelivery costOfDelivery = new CostOfDelivery();
        public ListPrice listPrice = new ListPrice();
        public ProfitMargin profitMargin = new ProfitMargin();
        /// <summary>
        /// XmlSerializer needs this public parameterless constructor to rebuild a Financial on
        /// load; the field initializers run before any constructor body, so the nested groups
        /// already exist here.
        /// </summary>
        public Financial()
        {

        }

        /// <summary>
        /// Takes the eleven top-level values positionally; since all but the last are strings,
        /// swapping two arguments still compiles and stores each value under the other's name. The
        /// nested groups are not touched and keep their fresh empty instances.
        /// </summary>
        public Financial(string _TravelExpenseCost, string _TravelExpenseRisk, string _OtherExpenseCost, string _OtherExpenseRisk, string _TravelExpenseMargin, string _OtherExpenseMargin,
            string _AnticipatedSalesDiscount, string _AnticipatedNetQuotePrice, string _AnticipatedNetQuoteMarginAmt, string _AnticipatedNetQuoteMarginPercentage, bool _EnableRiskMitigation)
        {
            // Inside this constructor each underscored name refers to the parameter, which hides
            // the field of the same name, so values go through the property setters; a bare
            // _TravelExpenseCost = _TravelExpenseCost would assign the parameter to itself and
            // leave the field null.
            TravelExpenseCost = _TravelExpenseCost;
            TravelExpenseRisk = _TravelExpenseRisk;
            OtherExpenseCost = _OtherExpenseCost;
            OtherExpenseRisk = _OtherExpenseRisk;
            TravelExpenseMargin = _TravelExpenseMargin;
            OtherExpenseMargin = _OtherExpenseMargin;
            AnticipatedSalesDiscount = _AnticipatedSalesDiscount;
            AnticipatedNetQuotePrice = _AnticipatedNetQuotePrice;
            AnticipatedNetQuoteMarginAmt = _AnticipatedNetQuoteMarginAmt;
            AnticipatedNetQuoteMarginPercentage = _AnticipatedNetQuoteMarginPercentage;
            EnableRiskMitigation = _EnableRiskMitigation;
        }

        /// <summary>
        /// Like every figure here this is free text: a value such as "1,250.00" is stored exactly
        /// as typed, with no parsing, rounding or culture conversion, so any arithmetic happens
        /// wherever the string is read.
        /// </summary>
        public string TravelExpenseCost
        {
            get
            {
                return _TravelExpenseCost;
            }
            set
            {
                _TravelExpenseCost = value;
            }
        }
        public string TravelExpenseRisk
        {
            get
            {
                return _TravelExpenseRisk;
            }
            set
            {
                _TravelExpenseRisk = value;
            }
        }
        public string OtherExpenseCost
        {
            get
            {
                return _OtherExpenseCost;
            }
            set
            {
                _OtherExpenseCost = value;
            }
        }
        public string OtherExpenseRisk
        {
            get
            {
                return _OtherExpenseRisk;
            }
            set
            {
                _OtherExpenseRisk = value;
            }
        }
        public string TravelExpenseMargin
        {
            get
            {
                return _TravelExpenseMargin;
            }
            set
            {
                _TravelExpenseMargin = value;
            }
        }
        public string OtherExpenseMargin
        {
            get
            {
                return _OtherExpenseMargin;
            }
            set
            {
                _OtherExpenseMargin = value;
            }
        }
        /// <summary>
        /// Setting the discount does not recompute AnticipatedNetQuotePrice or the margin values,
        /// so callers must keep the three consistent themselves.
        /// </summary>
        public string AnticipatedSalesDiscount
        {
            get
            {
                return _AnticipatedSalesDiscount;
            }
            set
            {
                _AnticipatedSalesDiscount = value;
            }
        }
        public string AnticipatedNetQuotePrice
        {
            get
            {
                return _AnticipatedNetQuotePrice;
            }
            set
            {
                _AnticipatedNetQuotePrice = value;
            }
        }
        public string AnticipatedNetQuoteMarginAmt
        {
            get
            {
                return _AnticipatedNetQuoteMarginAmt;
            }
            set
            {
                _AnticipatedNetQuoteMarginAmt = value;
            }
        }
        /// <summary>
        /// Kept apart from AnticipatedNetQuoteMarginAmt and never derived from it; for example, an
        /// amount of 200 on a net price of 1000 would be 20 percent, but that figure is only
        /// present if a caller writes it here.
        /// </summary>
        public string AnticipatedNetQuoteMarginPercentage
        {
            get
            {
                return _AnticipatedNetQuoteMarginPercentage;
            }
            set
            {
                _AnticipatedNetQuoteMarginPercentage = value;
            }
        }
        /// <summary>
        /// Unlike the string figures this flag cannot be null, and it is the only non-text value in
        /// Financial and its groups.
        /// </summary>
        public bool EnableRiskMitigation
        {
            get
            {
                return _EnableRiskMitigation;
            }
            set
            {
                _EnableRiskMitigation = value;
            }
        }

        /// <summary>
        /// Cost-side totals; the group serializes as the costOfDelivery element because
        /// XmlSerializer names a field's element after the field, not after its type.
        /// </summary>
        [XmlInclude(typeof(CostOfDelivery))]
        public class CostOfDelivery
        {
            private string _SubTotalLabor;
            private string _TravelExpenseTotalCost;
            private string _OtherExpenseTotalCost;
            private string _SubTotalOther;
            private string _TotalCost;

            /// <summary>
            /// Parameterless constructor required by XmlSerializer; all five totals stay null, and
            /// are omitted from the XML, until set.
            /// </summary>
            public CostOfDelivery()
            {
            }
            /// <summary>
            /// Positional string arguments in field order; as in Financial, assignment goes through
            /// the properties because each parameter hides the field named after it.
            /// </summary>
            public CostOfDelivery(string _SubTotalLabor, string _TravelExpenseTotalCost, string _OtherExpenseTotalCost, string _SubTotalOther, string _TotalCost)
            {
                SubTotalLabor = _SubTotalLabor;
                TravelExpenseTotalCost = _TravelExpenseTotalCost;
                OtherExpenseTotalCost = _OtherExpenseTotalCost;
                SubTotalOther = _SubTotalOther;
                TotalCost = _TotalCost;
            }
            /// <summary>
            /// ListPrice has a SubTotalLabor with the same element name; the two sit under
            /// different parent elements, so they load independently and nothing keeps them in
            /// step.
            /// </summary>
            public string SubTotalLabor
            {
                get
                {
                    return _SubTotalLabor;
                }
                set
                {
                    _SubTotalLabor = value;
                }
            }
            public string TravelExpenseTotalCost
            {
                get
                {
                    return _TravelExpenseTotalCost;
                }
                set
                {
                    _TravelExpenseTotalCost = value;
                }
            }
            public string OtherExpenseTotalCost
            {
                get
                {
                    return _OtherExpenseTotalCost;
                }
                set
                {
                    _OtherExpenseTotalCost = value;
                }
            }
            public string SubTotalOther
            {
                get
                {
                    return _SubTotalOther;
                }
                set
                {
                    _SubTotalOther = value;
                }
            }
            /// <summary>
            /// TotalCost is stored, not computed: with SubTotalLabor of 800 and SubTotalOther of
            /// 200, the total reads 1000 only if a caller writes "1000" here.
            /// </summary>
            public string TotalCost
            {
                get
                {
                    return _TotalCost;
                }
                set
                {
                    _TotalCost = value;
                }
            }
        }

        /// <summary>
        /// Price-side counterpart of CostOfDelivery, serialized under the listPrice element with
        /// the same null-omission rule for each string.
        /// </summary>
        [XmlInclude(typeof(ListPrice))]
        public class ListPrice
        {
            private string _SubTotalLabor;
            private string _TravelExpenseTotalPrice;
            private string _OtherExpenseTotalPrice;
            private string _SubTotalNonLaborPercentage;
            private string _SubTotalNonLaborAmount;
            private string _TotalEngagement;
            private string _TotalQuoteListPrice;

            /// <summary>
            /// Needed for deserialization; the seven strings start null.
            /// </summary>
            public ListPrice()
            {
            }
            /// <summary>
            /// Seven positional strings; a wrong order still compiles because every parameter has
            /// the same type.
            /// </summary>
            public ListPrice(string _SubTotalLabor, string _TravelExpenseTotalPrice, string _OtherExpenseTotalPrice, string _SubTotalNonLaborPercentage, string _SubTotalNonLaborAmount, string _TotalEngagement, string _TotalQuoteListPrice)
            {
                SubTotalLabor = _SubTotalLabor;
                TravelExpenseTotalPrice = _TravelExpenseTotalPrice;
                OtherExpenseTotalPrice = _OtherExpenseTotalPrice;
                SubTotalNonLaborPercentage = _SubTotalNonLaborPercentage;
                SubTotalNonLaborAmount = _SubTotalNonLaborAmount;
                TotalEngagement = _TotalEngagement;
                TotalQuoteListPrice = _TotalQuoteListPrice;
            }
            public string SubTotalLabor
            {
                get
                {
                    return _SubTotalLabor;
                }
                set
                {
                    _SubTotalLabor = value;
                }
            }
            public string TravelExpenseTotalPrice
            {
                get
                {
                    return _TravelExpenseTotalPrice;
                }
                set
                {
                    _TravelExpenseTotalPrice = value;
                }
            }
            public string OtherExpenseTotalPrice
            {
                get
                {
                    return _OtherExpenseTotalPrice;
                }
                set
                {
                    _OtherExpenseTotalPrice = value;
                }
            }
            /// <summary>
            /// The non-labor subtotal comes as a percentage and amount pair; neither is derived
            /// from the other or from TravelExpenseTotalPrice and OtherExpenseTotalPrice.
            /// </summary>
            public string SubTotalNonLaborPercentage
            {
                get
                {
                    return _SubTotalNonLaborPercentage;
                }
                set
                {
                    _SubTotalNonLaborPercentage = value;
                }
            }
            public string SubTotalNonLaborAmount
            {
                get
                {
                    return _SubTotalNonLaborAmount;
                }
                set
                {
                    _SubTotalNonLaborAmount = value;
                }
            }
            public string TotalEngagement
            {
                get
                {
                    return _TotalEngagement;
                }
                set
                {
                    _TotalEngagement = value;
                }
            }
            /// <summary>
            /// Stored independently of TotalEngagement and the subtotals, so changing any of those
            /// leaves this value as it was.
            /// </summary>
            public string TotalQuoteListPrice
            {
                get
                {
                    return _TotalQuoteListPrice;
                }
                set
                {
                    _TotalQuoteListPrice = value;
                }
            }
        }

        /// <summary>
        /// Margin figures kept as amount and percentage pairs for labor, travel, other, the overall
        /// total and the list-price margin, all as strings under the profitMargin element.
        /// </summary>
        [XmlInclude(typeof(ProfitMargin))]
        public class ProfitMargin
        {
            private string _SubTotalLaborAmount;
            private string _SubTotalLaborPercentage;
            private string _TravelExpenseTotalAmount;
            private string _TravelExpenseTotalPercentage;
            private string _OtherExpenseTotalAmount;
            private string _OtherExpenseTotalPercentage;
            private string _SubTotalOtherAmount;
            private string _SubTotalOtherPercentage;
            private string _ProfitMarginTotalAmount;
            private string _ProfitMarginTotalPercentage;
            private string _ListPriceMarginTotalAmount;
            private string _ListPriceMarginTotalPercentage;


            /// <summary>
            /// Parameterless constructor for XmlSerializer; all twelve strings start null and are
            /// left out of the XML until set.
            /// </summary>
            public ProfitMargin()
            {
            }

            /// <summary>
            /// Twelve positional strings that alternate amount then percentage; shifting one
            /// argument moves every later value into the wrong pair without any compile error.
            /// </summary>
            public ProfitMargin(string _SubTotalLaborAmount, string _SubTotalLaborPercentage, string _TravelExpenseTotalAmount,
                                string _TravelExpenseTotalPercentage, string _OtherExpenseTotalAmount, string _OtherExpenseTotalPercentage,
                                string _SubTotalOtherAmount, string _SubTotalOtherPercentage, string _ProfitMarginTotalAmount,
                                string _ProfitMarginTotalPercentage, string _ListPriceMarginTotalAmount, string _ListPriceMarginTotalPercentage
                                )
            {
                SubTotalLaborAmount = _SubTotalLaborAmount;
                SubTotalLaborPercentage = _SubTotalLaborPercentage;
                TravelExpenseTotalAmount = _TravelExpenseTotalAmount;
                TravelExpenseTotalPercentage = _TravelExpenseTotalPercentage;
                OtherExpenseTotalAmount = _OtherExpenseTotalAmount;
                OtherExpenseTotalPercentage = _OtherExpenseTotalPercentage;
                SubTotalOtherAmount = _SubTotalOtherAmount;
                SubTotalOtherPercentage = _SubTotalOtherPercentage;
                ProfitMarginTotalAmount = _ProfitMarginTotalAmount;
                ProfitMarginTotalPercentage = _ProfitMarginTotalPercentage;
                ListPriceMarginTotalAmount = _ListPriceMarginTotalAmount;
                ListPriceMarginTotalPercentage = _ListPriceMarginTotalPercentage;
            }
            /// <summary>
            /// Amount and percentage are independent strings; for example, an amount of 300 on a
            /// labor price of 1200 would be 25 percent, but that percentage must be supplied by the
            /// caller.
            /// </summary>
            public string SubTotalLaborAmount
            {
                get
                {
                    return _SubTotalLaborAmount;
                }
                set
                {
                    _SubTotalLaborAmount = value;
                }
            }
            public string SubTotalLaborPercentage
            {
                get
                {
                    return _SubTotalLaborPercentage;
                }
                set
                {
                    _SubTotalLaborPercentage = value;
                }
            }
            public string TravelExpenseTotalAmount
            {
                get
                {
                    return _TravelExpenseTotalAmount;
                }
                set
                {
                    _TravelExpenseTotalAmount = value;
                }
            }
            public string TravelExpenseTotalPercentage
            {
                get
                {
                    return _TravelExpenseTotalPercentage;
                }
                set
                {
                    _TravelExpenseTotalPercentage = value;
                }
            }
            public string OtherExpenseTotalAmount
            {
                get
                {
                    return _OtherExpenseTotalAmount;
                }
                set
                {
                    _OtherExpenseTotalAmount = value;
                }
            }
            public string OtherExpenseTotalPercentage
            {
                get
                {
                    return _OtherExpenseTotalPercentage;
                }
                set
                {
                    _OtherExpenseTotalPercentage = value;
                }
            }
            public string SubTotalOtherAmount
            {
                get
                {
                    return _SubTotalOtherAmount;
                }
                set
                {
                    _SubTotalOtherAmount = value;
                }
            }
            public string SubTotalOtherPercentage
            {
                get
                {
                    return _SubTotalOtherPercentage;
                }
                set
                {
                    _SubTotalOtherPercentage = value;
                }
            }
            /// <summary>
            /// ProfitMarginTotal and ListPriceMarginTotal are separate pairs; nothing in this class
            /// relates one to the other or to the totals in CostOfDelivery and ListPrice.
            /// </summary>
            public string ProfitMarginTotalAmount
            {
                get
                {
                    return _ProfitMarginTotalAmount;
                }
                set
                {
                    _ProfitMarginTotalAmount = value;
                }
            }
            public string ProfitMarginTotalPercentage
            {
                get
                {
                    return _ProfitMarginTotalPercentage;
                }
                set
                {
                    _ProfitMarginTotalPercentage = value;
                }
            }
            public string ListPriceMarginTotalAmount
            {
                get
                {
                    return _ListPriceMarginTotalAmount;
                }
                set
                {
                    _ListPriceMarginTotalAmount = value;
                }
            }
            public string ListPriceMarginTotalPercentage
            {
                get
                {
                    return _ListPriceMarginTotalPercentage;
                }
                set
                {
                    _ListPriceMarginTotalPercentage = value;
                }
            }
        }
    }
}
