/*
 * Supplies the fixed list of license choices the tool offers, as identifier and display-text
 * pairs, through the license option interface.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    using System.Collections.Generic;

    public class DefaultLicenseOptionFactory : IGenerateLicenseOptions
    {
        /// <summary>
        /// The getter is an iterator, so every enumeration builds new LicenseOption instances in
        /// the same fixed order. Instances from two enumerations never match by reference, so
        /// LicenseIdentifier is the stable key for matching a choice.
        /// </summary>
        public IEnumerable<LicenseOption> LicenseOptions
        {
            get
            {
                yield return new LicenseOption("nfs", "NFS");
                yield return new LicenseOption("cifs", "CIFS");
                yield return new LicenseOption("fcp", "FCP");
                yield return new LicenseOption("iscsi", "iSCSI");
                yield return new LicenseOption("fcoe", "FCOE");

                yield return new LicenseOption("snapmirror", "SnapMirror");
                yield return new LicenseOption("snapmirror_sync", "Sync SnapMirror");
                yield return new LicenseOption("sv_ontap_pri", "SnapVault Primary");
                yield return new LicenseOption("sv_ontap_sec", "SnapVault Secondary");

                yield return new LicenseOption("syncmirror_local", "SyncMirror");

                yield return new LicenseOption("multistore", "MultiStore");

                yield return new LicenseOption("snaplock", "SnapLock Compliance");
                yield return new LicenseOption("snaplock_enterprise", "SnapLock Enterprise");
            }
        }
    }
}
