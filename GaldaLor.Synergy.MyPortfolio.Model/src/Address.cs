/*
 * Holds one postal address with a type flag for billing, shipping, both or neither, and lets
 * callers compare two addresses by their text fields or make a copy. Equals and Clone both turn
 * this instance's null fields into empty strings before use, so neither throws on a partly filled
 * address.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model
{
    using System;

    /// <summary>
    /// Address class is base class for Billing and Shipping address and stores information
    /// on Customer address.
    /// </summary>
    [Serializable()]
    public class Address
    {
        /// <summary>
        /// Address type enum
        /// </summary>
        public enum AddressType
        {
            Billing,
            Shipping,
            Both,
            NotSpecified,
            Customer
        }

        public string Street1 { get; set; }

        public string Street2 { get; set; }

        public string City { get; set; }

        public string State { get; set; }

        public string Country { get; set; }

        public string PostalCode { get; set; }

        public AddressType Type { get; set; }


        /// <summary>
        /// Two addresses match when all six text fields match under ordinal, case-sensitive string
        /// comparison. Type is left out, so a billing and a shipping address with the same text are
        /// equal. An argument that is not an Address gives false.
        /// </summary>
        public override bool Equals(object obj)
        {
            var address = obj as Address;

            if (address == null)
            {
                return false;
            }

            var str1 = this.Street1 == null ? string.Empty : this.Street1;
            var str2 = this.Street2 == null ? string.Empty : this.Street2;
            var city = this.City == null ? string.Empty : this.City;
            var state = this.State == null ? string.Empty : this.State;
            var country = this.Country == null ? string.Empty : this.Country;
            var postal = this.PostalCode == null ? string.Empty : this.PostalCode;

            bool returnValue = str1.Equals(address.Street1 ?? string.Empty) &&
                               str2.Equals(address.Street2 ?? string.Empty) &&
                               city.Equals(address.City ?? string.Empty) &&
                               state.Equals(address.State ?? string.Empty) &&
                               country.Equals(address.Country ?? string.Empty) &&
                               postal.Equals(address.PostalCode ?? string.Empty);
            return returnValue;
        }

        public override int GetHashCode()
        {
            unchecked
            {
                int hash = 17;
                hash = (hash * 31) + (this.Street1 ?? string.Empty).GetHashCode();
                hash = (hash * 31) + (this.Street2 ?? string.Empty).GetHashCode();
                hash = (hash * 31) + (this.City ?? string.Empty).GetHashCode();
                hash = (hash * 31) + (this.State ?? string.Empty).GetHashCode();
                hash = (hash * 31) + (this.Country ?? string.Empty).GetHashCode();
                hash = (hash * 31) + (this.PostalCode ?? string.Empty).GetHashCode();
                return hash;
            }
        }

        /// <summary>
        /// Builds a new Address with every null text field replaced by an empty string and Type
        /// carried over, so the copy holds no null strings and editing it leaves the source
        /// untouched.
        /// </summary>
        public Address Clone()
        {
            var clone = new Address();
            clone.Street1 = this.Street1 == null ? string.Empty : this.Street1;
            clone.Street2 = this.Street2 == null ? string.Empty : this.Street2;
            clone.City = this.City == null ? string.Empty : this.City;
            clone.State = this.State == null ? string.Empty : this.State;
            clone.PostalCode = this.PostalCode == null ? string.Empty : this.PostalCode;
            clone.Country = this.Country == null ? string.Empty : this.Country;
            clone.Type = this.Type;
            return clone;
        }

    }
}
