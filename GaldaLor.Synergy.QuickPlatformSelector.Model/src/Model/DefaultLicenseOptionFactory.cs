/*
 * Supplies the fixed list of feature licences a user can choose from, each pairing a lowercase
 * identifier with the text shown on screen. The list is produced by an iterator, so every read
 * builds fresh LicenseOption objects in the same order and nothing is cached between reads.
 */
namespace GaldaLor.Synergy.QuickPlatformSelector.Model
{
    using System.Collections.Generic;

    public class DefaultLicenseOptionFactory : IGenerateLicenseOptions
    {
        public IEnumerable<LicenseOption> LicenseOptions
        {
            get
            {
                // Protocol licences come first, then the remaining features in groups separated by
                // blank lines; each identifier appears only once.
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
