/*
 * View model of SelectLicensesView: one selection per licence the factory offers, all enabled and
 * unticked at first. The view ticks a selection and then runs LicenseChanged, which tells the main
 * view model that the selected licences changed.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.Collections.Generic;
    using System.Linq;
    using System.Windows.Input;
    using Core.ViewModelSupport;
    using Model;
    using Util;

    public class SelectLicensesViewModel : PropertyNotifier, IExposeSelectedLicenses
    {
        public SelectLicensesViewModel(IGenerateLicenseOptions licenseOptionFactory)
        {
            LicenseOptionSelections = licenseOptionFactory.LicenseOptions
                .Select(option => new LicenseOptionSelection { LicenseOption = option, IsEnabled = true })
                .ToList();
            LicenseChanged = new ComposableCommand(() => FirePropertyChangedEvent("LicenseOptionSelections"));
        }

        public IEnumerable<LicenseOptionSelection> LicenseOptionSelections { get; private set; }

        public ICommand LicenseChanged { get; private set; }
    }
}
