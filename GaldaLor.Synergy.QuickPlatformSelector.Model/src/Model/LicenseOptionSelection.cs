/*
 * Tracks one licence option in a saved selection list, recording whether the user ticked it and
 * whether it can currently be changed.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System;

    [Serializable]
    public class LicenseOptionSelection
    {
        public LicenseOption LicenseOption
        {
            get;
            set;
        }

        public bool IsChecked
        {
            get;
            set;
        }

        public bool IsEnabled
        {
            get;
            set;
        }
    }
}
