/*
 * Supplies the fixed names of the asup report sections the parser requires, as exact uppercase
 * strings.
 */
using System.Collections.Generic;
using System.Linq;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    /// <summary>
    /// The asup file contains separate sections for many reports.  The sections
    /// that we require are enumerated here.
    /// </summary>
    public static class KnowsWhichAsupSectionsWeNeedForParsing
    {
        public static IEnumerable<string> DefaultRequiredSections
        {
            get
            {
                // A new 26-element array is built on every get, so a caller that changes the
                // sequence it receives cannot alter what later callers see. Adding a required
                // section means adding its exact name here.
                string[] requiredSections = new string[] 
                { "AGGR-STATUS",
                  "DF",
                  "ENVIRONMENT",
                  "INITIATOR-GROUPS", 
                  "LUN-CONFIGURATION",
                  "OPTIONS",
                  "QTREE-STATUS",
                  "SNAP-RESERVE",
                  "SNAP-RESERVE-A",
                  "SNAP-SCHED",
                  "SNAP-SCHED-A",
                  "SYSCONFIG-A",
                  "SYSCONFIG-D", 
                  "SYSCONFIG-HARDWARE-IDS", 
                  "SYSCONFIG-M", 
                  "SYSCONFIG-R", 
                  "UNOWNED-DISKS", 
                  "SOFTWARE-LICENSES",
                  "VOL-STATUS",
                  // The newer parser's sections (space, snapshots, deduplication), which the
                  // efficiency analyzer reads.
                  "STORAGE",
                  "DF-R",
                  "DF-S",
                  "DF-A",
                  "SNAP-LIST-N",
                  "SIS-STAT",
                  "AGGR-SHOW_SPACE" };

                return requiredSections.AsEnumerable();
            }
        }
    }
}
