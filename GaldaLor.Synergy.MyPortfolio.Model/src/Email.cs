/*
 * Holds one email address with a Work, Home or Other type and its own GUID, and supports
 * comparison and copying. Clone keeps the GUID, so an original compared with its copy through
 * Equals gives true, because both sides turn a null address into an empty string the same way.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;


    /// <summary>
    /// Email for a contact
    /// </summary>
    [Serializable()]
    public class Email
    {

        /// <summary>
        /// Email object constructor assigns a unique GUID to the email adress for future references
        /// </summary>
        public Email()
        {
            this.GUID = Guid.NewGuid().ToString();
        }

        /// <summary>
        /// Email type enum
        /// </summary>
        public enum EmailType
        {
            Work,
            Home,
            Other
        }

        /// <summary>
        /// Unique GUID for this email object
        /// </summary>
        public string GUID { get; set; }

        /// <summary>
        /// Email address
        /// </summary>
        public string EmailAdress { get; set; }

        /// <summary>
        /// Email type
        /// </summary>
        public EmailType Type { get; set; }

        /// <summary>
        /// Equal only when the GUID, the address text under ordinal comparison and the type all
        /// match; an argument that is not an Email gives false.
        /// </summary>
        public override bool Equals(object obj)
        {
            var pEmail = obj as Email;

            if (pEmail == null)
            {
                return false;
            }

            var emailAdress = this.EmailAdress == null ? string.Empty : this.EmailAdress;
            
            bool returnValue = this.GUID.Equals(pEmail.GUID) && 
                               emailAdress.Equals(pEmail.EmailAdress == null ? string.Empty : pEmail.EmailAdress)
                               && this.Type == pEmail.Type;
            return returnValue;
        }

        /// <summary>
        /// Uses only the GUID, which Equals also requires, so equal emails hash alike and editing
        /// the address or type leaves the hash unchanged.
        /// </summary>
        public override int GetHashCode()
        {
            return this.GUID == null ? 0 : this.GUID.GetHashCode();
        }

        public Email Clone()
        {
            // The constructor makes a new GUID, which is overwritten by the source's on the next
            // line.
            var clone = new Email();
            clone.GUID = this.GUID;
            clone.EmailAdress = this.EmailAdress == null ? string.Empty : this.EmailAdress;
            clone.Type = this.Type;
            return clone;
        }
    }
}
