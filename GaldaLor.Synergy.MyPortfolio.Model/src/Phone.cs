/*
 * Holds one phone number with a type such as Work, Mobile or Fax and a GUID made at construction.
 * Equals needs the same GUID, number and type, and Clone copies all three, so the copy matches its
 * source.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;


    /// <summary>
    /// Phone information
    /// </summary>
    [Serializable()]
    public class Phone
    {
        /// <summary>
        /// Phone constructor assigns a unique GUID to the phone number
        /// </summary>
        public Phone()
        {
            this.GUID = Guid.NewGuid().ToString();
        }

        public enum PhoneType
        {
            Work,
            Home,
            Mobile,
            Fax,
            Other
        }

        /// <summary>
        /// GUID for this phone number instance
        /// </summary>
        public string GUID { get; set; }

        /// <summary>
        /// The phone number
        /// </summary>
        public string Number { get; set; }

        /// <summary>
        /// Phone type e.g. work or home
        /// </summary>
        public PhoneType Type { get; set; }

        public override bool Equals(object obj)
        {
            var phone = obj as Phone;

            if (phone == null)
            {
                return false;
            }

            // A null number on either instance is compared as an empty string, using ordinal,
            // case-sensitive equality.
            var number = this.Number == null ? string.Empty : this.Number;

            bool returnValue = this.GUID.Equals(phone.GUID) &&
                               number.Equals(phone.Number ?? string.Empty)
                               && this.Type == phone.Type;
            return returnValue;
        }

        /// <summary>
        /// Uses only the GUID, which Equals also requires, so equal phones hash alike.
        /// </summary>
        public override int GetHashCode()
        {
            return this.GUID == null ? 0 : this.GUID.GetHashCode();
        }

        public Phone Clone()
        {
            // The new Phone gets its own GUID from the constructor, which is replaced so the copy
            // keeps the source's identity; a null Number becomes empty.
            var clone = new Phone();
            clone.GUID = this.GUID;
            clone.Number = this.Number == null ? string.Empty : this.Number;
            clone.Type = this.Type;
            return clone;
        }
    }
}
