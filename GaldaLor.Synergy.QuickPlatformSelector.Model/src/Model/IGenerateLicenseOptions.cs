/*
 * Contract for supplying the licences a user can choose from.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System.Collections.Generic;

    public interface IGenerateLicenseOptions
    {
        IEnumerable<LicenseOption> LicenseOptions { get; }
    }
}
