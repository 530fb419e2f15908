/*
 * Fills the "Software Stickiness" worksheet from a list of storage systems and a shared summary
 * object, all inside the constructor. It first counts, for each licence name, how many systems
 * hold it permanently. It then recounts grouped licence families so that each system adds at most
 * one to its family's key. SetStatementInCell turns those counts into "n of m controllers" text
 * down a column, while SetSoftwareStickinessLic and inline code write volume, LUN, aggregate and
 * capacity ratios from the summary. Finally it lists each temporary licence with the serial number
 * and host name of every system that holds it.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;

using GaldaLor.Synergy.SEA.Model;
using Aspose.Cells;

namespace GaldaLor.Synergy.SEA.ReportEngine
{
    public class GenerateSoftwareStickiness
    {
        /// <summary>
        /// Kept so SetSoftwareStickiness can divide each licence count by the number of
        /// controllers.
        /// </summary>
        private ObservableCollection<StorageSystem> StorageSystems { get; set; }

        /// <summary>
        /// Current system for ReassignLicensesCount. The constructor's loop sets it before each
        /// round of calls, and it is left pointing at the last system afterwards.
        /// </summary>
        private StorageSystem storageSystem;

        public GenerateSoftwareStickiness(Workbook workBook, ReportSummaryInformation summaryInformation, ObservableCollection<StorageSystem> storageSystems, string customerName)
        {
            StorageSystems = storageSystems;

            Worksheet sheet = workBook.Worksheets["Software Stickiness"];
            sheet.Cells["C2"].PutValue(@"""Software Stickiness"" Dashboard for " + customerName);

            // Every key the report may look up. Licence names outside this list are ignored by the
            // counting loop, and SetStatementInCell shows them as 0 if asked for them.
            string[] licensesString = { "a_sis", "cifs", "cluster", "cf", "cf_remote", "cluster_remote", "compression", "disk_sanitization", "fcp", "flex_clone", 
                                          "flex_scale", "flexcache_nfs", "flex_cache", "gateway", "gateway_storage", "v-series", "gateway_hitachi", 
                                          "http", "iscsi", "multistore", "vfiler", "nearstore_option", "nfs", "operations_manager", "pamii", "protection_manager", 
                                          "provisioning_manager", "smdomino", "smsql", "snapdrive_unix", "snapdrive_windows", "snaplock", "snaplock_enterprise", 
                                          "snapmanager_hyperv", "snapmanager_oracle", "snapmanager_sap", "snapmanager_sharepoint", "snapmanagerexchange", "snapmirror", 
                                          "snapmirror_sync", "snapmover", "snaprestore", "snapvalidator", "sv_applications_pri", "sv_exchange_pri", "sv_linux_pri", 
                                          "sv_marketing_pri", "sv_ontap_pri", "sv_ontap_sec", "sv_oracle_pri", "sv_sharepoint_pri", "sv_sql_pri", "sv_unix_pri", 
                                          "sv_vi_pri", "sv_vmware_pri", "sv_windows_ofm_pri", "sv_windows_pri", "syncmirror_local", "vld", "flexcache", "pam", 
                                          "snapvault", "ossv" };

            Dictionary<string, int> licenses = new Dictionary<string, int>();

            foreach (string license in licensesString)
            {
                // Keys are lowercased here, but the counting loop looks names up as they stand, so
                // only licence names that are already lowercase are counted.
                licenses.Add(license.ToLower(), 0);
            }

            foreach (StorageSystem system in storageSystems)
            {
                foreach (License license in system.Licenses)
                {
                    // A system adds one for each licensed, non-temporary entry with this name that
                    // it holds.
                    if (license.IsLicensed && (!(license.IsTemporary)) && licenses.ContainsKey(license.Name))
                    {
                        licenses[license.Name] += 1;
                    }
                }
            }

            // Zeroes only the family keys so the loop below can rebuild them per system. Member
            // keys such as "cf" or "gateway" keep their raw counts from the loop above.
            ResetLicensesCount(licenses);
            foreach (StorageSystem system in storageSystems)
            {
                // Must be assigned before the calls below, which read licences from this field
                // rather than from a parameter.
                storageSystem = system;
                // A system holding both "cluster" and "cf" still adds only 1 to "cluster", so a
                // family count never exceeds the number of systems.
                ReassignLicensesCount(licenses, 
                    new string[] { "cluster", "cf" },
                    "cluster");
                ReassignLicensesCount(licenses,
                   new string[] { "multistore", "vfiler" },
                    "multistore");
                ReassignLicensesCount(licenses,
                    new string[] { "flexcache_nfs", "flex_cache" },
                    "flexcache");
                ReassignLicensesCount(licenses,
                    new string[] { "pamii", "flex_scale" },
                    "pam");
                ReassignLicensesCount(licenses,
                    new string[] { "gateway", "gateway_storage", "gateway_hitachi", "v-series" },
                    "v-series");
                ReassignLicensesCount(licenses,
                    new string[] { "cluster_remote", "cf_remote" },
                    "cluster_remote");
                ReassignLicensesCount(licenses,
                   new string[] { "snaplock", "snaplock_enterprise" },
                    "snaplock");
                ReassignLicensesCount(licenses,
                    new string[] { "sv_ontap_pri", "sv_ontap_sec" },
                    "snapvault");
                ReassignLicensesCount(licenses,
                    new string[] { "sv_exchange_pri", "sv_linux_pri", "sv_marketing_pri","sv_oracle_pri", "sv_sharepoint_pri", "sv_sql_pri", 
                        "sv_unix_pri", "sv_vi_pri", "sv_vmware_pri", "sv_windows_ofm_pri", "sv_windows_pri" },
                   "ossv");
                
            }

            // These cells sit in the gaps that the SetStatementInCell calls below leave in column
            // E (sheet rows 9-13, 17-18, 20, 22, 25-27 and 29-30), so they are not overwritten.
            sheet.Cells["E15"].PutValue("No license needed");
            sheet.Cells["E16"].PutValue("No license needed");
            sheet.Cells["E19"].PutValue("No license needed");
            sheet.Cells["E24"].PutValue("No license needed");

            // Each call writes one row per name, starting at this row, so the five protocol names
            // fill E9 to E13 in the order given.
            int rowIndex = 9;
            string colIndex = "E";

            // Nas Protocols
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "cifs", "nfs", "iscsi", "fcp", "http" });

            // Storage Efficiency
            rowIndex = 17;
            colIndex = "E";

            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "a_sis", "compression" });

            rowIndex = 20;
            colIndex = "E";

            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "v-series" });

            rowIndex = 22;
            colIndex = "E";

            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "flex_clone" });

            rowIndex = 25;
            colIndex = "E";
            // "snapvault" and "ossv" hold the family counts rebuilt in the per-system loop, not
            // raw licence counts.
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "snapmirror", "snapvault", "ossv" });

            rowIndex = 29;
            colIndex = "E";
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "flexcache", "pam" });

            // Data Protection and High Availability

            rowIndex = 9;
            colIndex = "K";
            // The nine names fill K9 to K17. The L12, L14, L17 and L18 volume counts written
            // further down sit beside some of these rows.
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "snapdrive_unix", "snapdrive_windows", "smdomino", "smsql", "snapmanager_hyperv",
                                                                                       "snapmanager_oracle", "snapmanager_sap", "snapmanager_sharepoint",
                                                                                       "snapmanagerexchange" });

            rowIndex = 19;
            colIndex = "K";
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "operations_manager", "protection_manager", "provisioning_manager" });

            rowIndex = 23;
            colIndex = "K";
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "cluster", "cluster_remote", "snaprestore", "snapvalidator", "syncmirror_local" });

            rowIndex = 29;
            colIndex = "K";
            SetStatementInCell(sheet, rowIndex, colIndex, licenses, new string[] { "disk_sanitization", "snaplock", "multistore" });

            // GaldaLor Secret Sauce Results

            // Nas Protocols
            if (summaryInformation.NumberOfVolumes > 0)
            {
                // Everything up to the closing brace of the NumberOfVolumes check needs at least
                // one volume. With none, these cells keep whatever the template holds.
                int mappedLuns = summaryInformation.NumberOfMappedLuns;
                if (mappedLuns > 0)
                {
                    // Example: 3 iSCSI LUNs out of 8 mapped gives 37.5, written as "3 of 8 mapped
                    // LUNs (37.5%)". The double cast keeps integer division from truncating the
                    // ratio to 0.
                    double ratio = ((double)summaryInformation.NumberOFISCSILuns / mappedLuns) * 100;
                    double rounded = Math.Round(ratio, 2);
                    string ratioString = rounded.ToString();
                    string overallResults = summaryInformation.NumberOFISCSILuns.ToString() + " of " + mappedLuns.ToString() + " mapped LUNs ("
                                            + ratioString + "%)";
                    sheet.Cells["F11"].PutValue(overallResults);

                    ratio = ((double)summaryInformation.NumberOfFCPLuns / mappedLuns) * 100;
                    rounded = Math.Round(ratio, 2);
                    ratioString = rounded.ToString();
                    overallResults = summaryInformation.NumberOfFCPLuns.ToString() + " of " + mappedLuns.ToString() + " mapped LUNs ("
                                            + ratioString + "%)";
                    sheet.Cells["F12"].PutValue(overallResults);
                }
                else
                {
                    // With no mapped LUNs both ratios would divide by zero, so fixed text is
                    // written instead.
                    string overallResults = "no iSCSI-based mapped LUNs";
                    sheet.Cells["F11"].PutValue(overallResults);
                    overallResults = "no FCP-based mapped LUNs";
                    sheet.Cells["F12"].PutValue(overallResults);
                }


                if (summaryInformation.NumberOfAggregates > 0)
                {
                    // Written only when there is at least one aggregate; otherwise F15 is left as
                    // it is.
                    double ratio = ((double)summaryInformation.NumberOfRaidDP / summaryInformation.NumberOfAggregates) * 100;
                    double rounded = Math.Round(ratio, 2);
                    string ratioString = rounded.ToString();
                    string overallResults = summaryInformation.NumberOfRaidDP.ToString() + " of " + summaryInformation.NumberOfAggregates.ToString() + " aggregates ("
                                            + ratioString + "%)";
                    sheet.Cells["F15"].PutValue(overallResults);
                }

                // Storage Efficiency
                if (summaryInformation.TotalDiskCapacity > 0.0)
                {
                    // The capacities are divided by 1000 for display but not rounded, while the
                    // percentage is rounded to two places. For example, 2500 of 10000 gives "2.5
                    // of 10 Raw TB (25%)".
                    double ratio = ((double)summaryInformation.TotalSATADiskCapacity / summaryInformation.TotalDiskCapacity) * 100.00;
                    double rounded = Math.Round(ratio, 2);
                    string ratioString = rounded.ToString();
                    string overallResults = (((double)summaryInformation.TotalSATADiskCapacity) / 1000).ToString() + " of " +
                        (((double)summaryInformation.TotalDiskCapacity) / 1000).ToString() + " Raw TB (" + ratioString + "%)";
                    sheet.Cells["F16"].PutValue(overallResults);

                    ratio = ((double)summaryInformation.TotalVSeriesCapacity / summaryInformation.TotalDiskCapacity) * 100;
                    rounded = Math.Round(ratio, 2);
                    ratioString = rounded.ToString();
                    overallResults = (((double)summaryInformation.TotalVSeriesCapacity) / 1000).ToString() + " of " +
                        (((double)summaryInformation.TotalDiskCapacity) / 1000).ToString() + " Raw TB (" + ratioString + "%)";
                    sheet.Cells["F20"].PutValue(overallResults);
                }

                // These calls rely on the enclosing NumberOfVolumes > 0 check to keep the divisor
                // above zero.
                sheet.Cells["F17"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfDedupeVolumes, summaryInformation.NumberOfVolumes));

                sheet.Cells["F19"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfThinVolumes, summaryInformation.NumberOfVolumes));

                sheet.Cells["F22"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfCloneVolumes, summaryInformation.NumberOfVolumes));

                sheet.Cells["F24"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfSnapVolumes, summaryInformation.NumberOfVolumes));

                sheet.Cells["F25"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfSnapMirror, summaryInformation.NumberOfVolumes));

                sheet.Cells["F26"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfSnapVaultVolumes, summaryInformation.NumberOfVolumes));

                sheet.Cells["F29"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfFlexCacheVolumes, summaryInformation.NumberOfVolumes));

                // Written in column L, beside the snaplock controller count in K30.
                sheet.Cells["L30"].PutValue(SetSoftwareStickinessLic(summaryInformation.NumberOfSnapLockVolumes, summaryInformation.NumberOfVolumes));

                // These are plain volume counts, with no ratio.
                string overallResult = summaryInformation.NumberOfSMSQL.ToString() + " Volumes";
                sheet.Cells["L12"].PutValue(overallResult);

                overallResult = summaryInformation.NumberOfSMO.ToString() + " Volumes";
                sheet.Cells["L14"].PutValue(overallResult);

                overallResult = summaryInformation.NumberOfSME.ToString() + " Volumes";
                sheet.Cells["L17"].PutValue(overallResult);

                overallResult = summaryInformation.NumberOfSMVI.ToString() + " Volumes";
                sheet.Cells["L18"].PutValue(overallResult);
            }
            {
                // Stays null until the first system is seen. Concat builds a deferred sequence
                // that Count() enumerates once and the foreach enumerates again.
                IEnumerable<License> licensesList = null;
                foreach (StorageSystem system in storageSystems)
                {
                    if (licensesList == null)
                    {
                        licensesList = system.Licenses.Where(l => l.IsTemporary).AsEnumerable();
                    }
                    else
                    {
                        licensesList = licensesList.Concat(system.Licenses.Where(l => l.IsTemporary).AsEnumerable());
                    }
                }

                if (licensesList.Count() > 0)
                {
                    // Rows start at 42. The licence name is written only on the first row of its
                    // group, and each matching system takes one row in columns D and E.
                    rowIndex = 42;
                    foreach (var license in licensesList)
                    {
                        sheet.Cells["C" + rowIndex].PutValue(license.Name);

                        // Finds every system holding a temporary licence with exactly this name.
                        // If two systems each hold a temporary licence with the same name, the
                        // name appears twice in licensesList and each occurrence writes both
                        // systems, giving four rows.
                        var systems = from sys in storageSystems
                                      where sys.Licenses.Where(l => l.Name.Equals(license.Name) && l.IsTemporary).Count() > 0
                                      select sys;

                        foreach (var system in systems)
                        {
                            sheet.Cells["D" + rowIndex].PutValue(system.SerialNumber);
                            sheet.Cells["E" + rowIndex].PutValue(system.HostName);
                            rowIndex += 1;
                        }
                    }
                    // Draws borders around the block from C42 down to the last row written.
                    SheetStyles.SetBorderStyle(sheet, "C" + 42, "E" + (rowIndex - 1));
                }
            }
        }

        /// <summary>
        /// Called once before the per-system loop, because ReassignLicensesCount only ever
        /// increments these keys.
        /// </summary>
        private void ResetLicensesCount(Dictionary<string, int> licenses)
        {
            licenses["cluster"] = 0;
            licenses["multistore"] = 0;
            licenses["flexcache"] = 0;
            licenses["pam"] = 0;
            licenses["v-series"] = 0;
            licenses["cluster_remote"] = 0;
            licenses["snaplock"] = 0;
            licenses["snapvault"] = 0;
            licenses["ossv"] = 0;
        }

        /// <summary>
        /// Adds 1 to the license key when the current storageSystem holds any name in
        /// licensesString as licensed and non-temporary. Names are compared with case-sensitive
        /// Equals. The key must already exist in the dictionary, or the indexer throws
        /// KeyNotFoundException.
        /// </summary>
        private void ReassignLicensesCount(Dictionary<string, int> licenses, string[] licensesString, string license)
        {
            bool include = false;
            foreach (string licenseString in licensesString)
            {
                foreach (License systemLicense in storageSystem.Licenses)
                {
                    if (systemLicense.Name.Equals(licenseString) && systemLicense.IsLicensed
                        && (!(systemLicense.IsTemporary)))
                    {
                        include = true;
                    }
                }
            }

            if (include)
            {
                licenses[license] += 1;
            }
        }

        /// <summary>
        /// Writes one cell per name down column colName, starting at rowNumber, and uses 0 for any
        /// name missing from licenses.
        /// </summary>
        private void SetStatementInCell(Worksheet sheet, int rowNumber, string colName, Dictionary<string, int> licenses, string[] licenseList)
        {
            double licenseNumber = 0;

            foreach (string license in licenseList)
            {
                licenseNumber = 0;
                if (licenses.ContainsKey(license))
                {
                    licenseNumber = licenses[license];
                }

                sheet.Cells[colName + rowNumber].PutValue(SetSoftwareStickiness(licenseNumber));
                rowNumber += 1;
            }
        }

        /// <summary>
        /// Callers pass volume counts as floats. The ratio is computed in float and rounded to two
        /// places, so 1 of 3 gives "1 of 3 volumes (33.33%)".
        /// </summary>
        private string SetSoftwareStickinessLic(float value, float lic_vols)
        {
            string overallResults = "";
            float ratio = (value / lic_vols) * 100;
            string ratioString = "";
            double rounded = Math.Round(ratio, 2);
            ratioString = rounded.ToString();

            overallResults = value.ToString() + " of " + lic_vols.ToString() + " volumes (" + ratioString + "%)";
            return overallResults;
        }

        /// <summary>
        /// Divides a licence count by the number of storage systems, so 3 of 4 gives "3 of 4
        /// controllers (75%)". With no systems every count is 0, and 0/0 gives NaN, which then
        /// appears in the text.
        /// </summary>
        private string SetSoftwareStickiness(double overallResults)
        {
            string overallResultsString = "";
            int controllers = StorageSystems.Count();
            double ratio = ((double)overallResults / controllers) * 100;
            string ratioString = "";
            double rounded = Math.Round(ratio, 2);
            ratioString = rounded.ToString();

            overallResultsString = overallResults.ToString() + " of " + controllers.ToString() + " controllers (" + ratioString + "%)";
            return overallResultsString;
        }
    }
}
