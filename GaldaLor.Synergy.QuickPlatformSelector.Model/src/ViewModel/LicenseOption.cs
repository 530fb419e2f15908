/*
 * An immutable pair of license identifier and display text; both are set only through the
 * constructor.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System;

    [Serializable]
    public class LicenseOption
    {
        public LicenseOption(string identifier, string description)
        {
            LicenseIdentifier = identifier;
            LicenseDescription = description;
        }

        public string LicenseDescription { get; private set; }
        public string LicenseIdentifier { get; private set; }
    }
}
