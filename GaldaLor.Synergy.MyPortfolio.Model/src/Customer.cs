/*
 * Holds a customer's web address, industry and ticker symbol together with a list of addresses and
 * a list of contacts. Each list is an ObservableCollection, so listeners are notified when items
 * are added or removed.
 */
using System.Collections.ObjectModel;

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;

    /// <summary>
    /// Customer
    /// </summary>
    [Serializable()]
    public class Customer
    {
        /// <summary>
        /// Both collections start empty rather than null, so addresses and contacts can be added
        /// right after construction.
        /// </summary>
        public Customer()
        {
            this.Addresses = new ObservableCollection<Address>();
            this.Contacts = new ObservableCollection<Contact>();
        }

        /// <summary>
        /// Customer business URL
        /// </summary>
        public string BusinessURL { get; set; }

        /// <summary>
        /// customer industry e.g. banking, pharmaceutical Or Life Science
        /// </summary>
        public string BusinessIndustry { get; set; }

        /// <summary>
        /// String representing the customer's stock ticker symbol
        /// </summary>
        public string StockTickerSymbol { get; set; }

        /// <summary>
        /// Addresses
        /// </summary>
        public ObservableCollection<Address> Addresses { get; set; }

        /// <summary>
        /// Customer associated contact(s) including decision makers
        /// </summary>
        public ObservableCollection<Contact> Contacts { get; set; }
    }
}
