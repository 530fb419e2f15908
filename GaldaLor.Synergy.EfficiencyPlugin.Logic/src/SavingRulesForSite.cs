/*
 * Decides which space savings one site may count for a use case. The constructor copies the use
 * case's deduplication and compression switches together with its version string and type. Apply
 * then narrows these switches by version, site and type so that at most one saving method stays
 * on. It returns the same instance, so a caller can construct and apply in one expression. The
 * version string must not be null, since Apply calls Equals on it.
 */
using System;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    [Serializable]
    public class SavingRulesForSite {
        private string dataONTAPVersion;
        private SiteBasis site;
        private string userCaseType;

        /// <summary>
        /// After Apply, at most one of these three flags is true; the benefit calculators in the
        /// deriver read them.
        /// </summary>
        public bool CanConsiderDeduplication { get; set; }
        public bool CanConsiderCompression { get; set; }
        public bool CanconsiderDedupAndCompression { get; set; }

        public SavingRulesForSite(IUseCase useCase, SiteBasis site) {
            CanConsiderDeduplication = useCase.WorkloadProvisioningOptions.GaldaLor_UseDeDuplication;
            CanConsiderCompression = useCase.WorkloadProvisioningOptions.GaldaLor_UseCompression;

            if (CanConsiderCompression.Equals(false)) {
                CanconsiderDedupAndCompression = false;
            }

            this.site = site;
            dataONTAPVersion = useCase.DataOntapVersion;
            userCaseType = useCase.Type;
        }

        public SavingRulesForSite Apply() {
            // Compression alone is dropped for Database, Messaging and Virtualization at
            // production and its mirror when the version is exactly "Auto" or "8.0.1"; every other
            // combination keeps it. The comparisons are exact, case-sensitive string matches.
            if (!CanConsiderDeduplication && CanConsiderCompression) {
                if (dataONTAPVersion.Equals("Auto") || dataONTAPVersion.Equals("8.0.1")) {
                    if (site.Equals(SiteBasis.Production) || site.Equals(SiteBasis.ProductionRecovery)) {
                        switch (userCaseType) {
                            case "Database":
                            case "Messaging":
                            case "Virtualization":
                                CanConsiderCompression = false;
                                break;
                        }
                    }
                }
            }

            // When both switches are on, they are first merged into the single combined saving.
            // For example, a File Sharing case at the Backup site ends with only
            // CanconsiderDedupAndCompression set.
            if (CanConsiderDeduplication && CanConsiderCompression) {
                CanConsiderCompression = false;
                CanConsiderDeduplication = false;
                CanconsiderDedupAndCompression = true;

                if (dataONTAPVersion.Equals("Auto") || dataONTAPVersion.Equals("8.0.1")) 
                {
                    if (site.Equals(SiteBasis.Production) || site.Equals(SiteBasis.ProductionRecovery)) 
                    {
                        switch (userCaseType)
                            {
                            case "Database":
                            case "Messaging":
                            case "Virtualization":
                                // Under the same version and site conditions these types fall back
                                // to deduplication alone, so a Messaging case at Production with
                                // both switches on counts only deduplication.
                                CanConsiderCompression = false;
                                CanConsiderDeduplication = true;
                                CanconsiderDedupAndCompression = false;
                                break;

                            case "File Sharing":
                            case "Engineering":
                            case "Application Development":
                            case "Other":
                                CanConsiderCompression = false;
                                CanConsiderDeduplication = false;
                                CanconsiderDedupAndCompression = true;
                                break;
                        }
                    }
                }
            }
            
            return this;
        }
    }
}
