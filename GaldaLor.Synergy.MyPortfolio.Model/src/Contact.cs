/*
 * Holds a contact person with a GUID for identity, a name and title, a stakeholder flag with its
 * role text, and collections of emails, phones and addresses. Equals needs the same GUID plus
 * matching scalar fields, and GetHashCode uses only the GUID, so equal contacts always hash alike.
 * The email, phone and address collections take no part in either.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;
    using System.Collections.ObjectModel;



    /// <summary>
    /// Contact associated with a business transaction
    /// </summary>
    [Serializable()]
    public class Contact
    {
        /// <summary>
        /// Every new contact gets a fresh GUID and empty collections, so callers can add items at
        /// once without null checks.
        /// </summary>
        public Contact()
        {
            this.GUID = Guid.NewGuid().ToString();
            this.Emails = new ObservableCollection<Email>();
            this.Phones = new ObservableCollection<Phone>();
            this.Addresses = new ObservableCollection<Address>();
        }

       
        /// <summary>
        /// used to keep the contact record unique
        /// </summary>
        public string GUID { get; set; }

        /// <summary>
        /// First name 
        /// </summary>
        public string FirstName { get; set; }

        /// <summary>
        /// Last name
        /// </summary>
        public string LastName { get; set; }

        /// <summary>
        /// Title e.g. Director, Manager etc..
        /// </summary>
        public string Title { get; set; }

        /// <summary>
        /// Email Address
        /// </summary>
        public ObservableCollection<Email> Emails { get; set; }

        /// <summary>
        /// Phone Numbers
        /// </summary>
        public ObservableCollection<Phone> Phones { get; set; }

        /// <summary>
        /// Addresses
        /// </summary>
        public ObservableCollection<Address> Addresses { get; set; }

     
        /// <summary>
        /// determine if contact is part of stake holder
        /// </summary>
        public bool IsStakeHolder { get; set; }

        /// <summary>
        /// Stake holder disposition for this contact, i.e. sales rep, senior sales manager, CEO etc...
        /// </summary>
        public string StakeHolderDisposition { get; set; }

        /// <summary>
        /// Concatenation of First name and Last name
        /// </summary>
        public string Name
        {
            get
            {
                // A null part becomes an empty string, so FirstName "Ann" with a null LastName
                // gives "Ann " with a trailing space.
                return this.FirstName + " " + this.LastName;
            }
        }

        /// <summary>
        /// Null names, title and disposition on this contact are treated as empty strings before
        /// the ordinal comparison, and IsStakeHolder must match too.
        /// </summary>
        public override bool Equals(object obj)
        {
            var contact = obj as Contact;

            if (contact == null)
                return false;

            var firstName = this.FirstName == null ? string.Empty : this.FirstName;
            var lastName = this.LastName == null ? string.Empty : this.LastName;
            var title = this.Title == null ? string.Empty : this.Title;
            var repDisposition = this.StakeHolderDisposition == null ? string.Empty : this.StakeHolderDisposition;

            bool returnValue = this.GUID.Equals(contact.GUID) &&
                                firstName.Equals(contact.FirstName ?? string.Empty) &&
                               lastName.Equals(contact.LastName ?? string.Empty) &&
                               title.Equals(contact.Title ?? string.Empty) &&
                               repDisposition.Equals(contact.StakeHolderDisposition ?? string.Empty) &&
                               this.IsStakeHolder.Equals(contact.IsStakeHolder); 

            return returnValue;
        }

        public override int GetHashCode()
        {
            // The seed 13 is multiplied by 7, so the result is 91 plus the GUID string's hash.
            // Names and title are left out, which keeps the hash unchanged when they are edited.
            int hash = 13;
            hash = (hash * 7) + this.GUID.GetHashCode();
            return hash;
        }
    }
}
