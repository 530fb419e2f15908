/*
 * Describes one selectable licence as an identifier with display text; the setters are private, so
 * both values are fixed at construction.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;

    [Serializable]
    public class LicenseOption
    {
        /// <summary>
        /// Neither argument is checked, so null or empty values are stored as given.
        /// </summary>
        public LicenseOption(string identifier, string description)
        {
            LicenseIdentifier = identifier;
            LicenseDescription = description;
        }

        public string LicenseDescription
        {
            get;
            private set;
        }

        public string LicenseIdentifier
        {
            get;
            private set;
        }
    }
}
