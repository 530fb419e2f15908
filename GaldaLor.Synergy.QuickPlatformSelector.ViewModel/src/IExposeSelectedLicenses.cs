namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.Collections.Generic;
    using System.ComponentModel;
    using Model;

    /// <summary>
    /// Used to expose the selected licenses in a license selection view model.
    /// </summary>
    public interface IExposeSelectedLicenses : INotifyPropertyChanged
    {
        /// <summary>
        /// Gets a collection of LicenseOptionSelection objects.
        /// </summary>
        IEnumerable<LicenseOptionSelection> LicenseOptionSelections { get; }
    }
}
