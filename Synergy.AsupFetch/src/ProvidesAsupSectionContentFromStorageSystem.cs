/*
 * Produces report sections by running a read-only console command on a live appliance for each
 * requested section title. A static table maps each supported title to its command, and its keys
 * are the only section names this provider offers. Content requests from the base class arrive at
 * GetSectionContentByName, which passes the command and the stored access details to
 * CommandRunner. Nothing is cached here, so every request contacts the appliance again.
 * Identifiers come from the host name, and the generation date is the moment of the request.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Manage;

namespace Synergy.AsupFetch
{
    public class ProvidesAsupSectionContentFromStorageSystem : ProvidesAsupSectionContent
    {
        /// <summary>
        /// Filled once before the type is first used and shared by every instance. Keys use the
        /// dictionary's default ordinal, case-sensitive comparer, so a requested title is found
        /// only if it matches a key exactly.
        /// </summary>
        static ProvidesAsupSectionContentFromStorageSystem()
        {
            CommandsBySectionTitle = new Dictionary<string, string>();
            CommandsBySectionTitle["SYSCONFIG-A"] = "sysconfig -a";
            CommandsBySectionTitle["SYSCONFIG-D"] = "sysconfig -d";
            CommandsBySectionTitle["SYSCONFIG-M"] = "sysconfig -m";
            CommandsBySectionTitle["SYSCONFIG-R"] = "sysconfig -r";
            CommandsBySectionTitle["AGGR-STATUS"] = "aggr status -v";
            CommandsBySectionTitle["VOL-STATUS"] = "vol status -v";
            CommandsBySectionTitle["QTREE-STATUS"] = "qtree status";
            CommandsBySectionTitle["DF"] = "df";
            CommandsBySectionTitle["DF-A"] = "df -A";
            CommandsBySectionTitle["DF-R"] = "df -r -L";
            CommandsBySectionTitle["DF-S"] = "df -S";
            CommandsBySectionTitle["ENVIRONMENT"] = "environment status all";
            CommandsBySectionTitle["INITIATOR-GROUPS"] = "igroup show -v";
            CommandsBySectionTitle["LUN-CONFIGURATION"] = "lun show -v";
            CommandsBySectionTitle["SNAP-RESERVE"] = "snap reserve";
            CommandsBySectionTitle["SNAP-RESERVE-A"] = "snap reserve -A";
            CommandsBySectionTitle["SNAP-SCHED"] = "snap sched";
            CommandsBySectionTitle["SNAP-SCHED-A"] = "snap sched -A";
            CommandsBySectionTitle["SNAP-LIST-N"] = "snap list -n";
            CommandsBySectionTitle["SYSCONFIG-HARDWARE-IDS"] = "sysconfig -D";
            CommandsBySectionTitle["SOFTWARE-LICENSES"] = "license";
            CommandsBySectionTitle["FC-DEVICE-MAP"] = "fcstat device_map";
            CommandsBySectionTitle["UNOWNED-DISKS"] = "disk show -n";
            CommandsBySectionTitle["EXPORTS"] = "exportfs";
            CommandsBySectionTitle["CIFS-SHARES"] = "cifs shares";
            CommandsBySectionTitle["SNAPMIRROR-STATUS"] = "snapmirror status -l";
            CommandsBySectionTitle["SNAPMIRROR-DESTINATIONS"] = "snapmirror destinations -s";
            CommandsBySectionTitle["SNAPVAULT-DESTINATIONS"] = "snapvault destinations";
            CommandsBySectionTitle["SNAPVAULT-SNAP-SCHED"] = "snapvault snap sched";
            CommandsBySectionTitle["OPTIONS"] = "options";
            CommandsBySectionTitle["CIFS-DOMAININFO"] = "cifs domaininfo";
            CommandsBySectionTitle["SIS-STAT"] = "sis stat";
            CommandsBySectionTitle["SIS-STAT-L"] = "sis stat -l";
            CommandsBySectionTitle["SIS-STATUS-L"] = "sis status -l";
            CommandsBySectionTitle["ISCSI-PORTALS"] = "iscsi portals show";
            CommandsBySectionTitle["ISCSI-TARGET-PORTALS"] = "iscsi tpgroup show";
            CommandsBySectionTitle["SNAPVAULT-STATUS-B"] = "snapvault status -b";
            CommandsBySectionTitle["SNAPVAULT-STATUS-C"] = "snapvault status -c";
            CommandsBySectionTitle["SNAPVAULT-STATUS-L"] = "snapvault status -l";
            CommandsBySectionTitle["IFCONFIG-A"] = "ifconfig -a";
            CommandsBySectionTitle["RC"] = "rdfile /etc/rc";
            CommandsBySectionTitle["FCP-TARGET-ADAPTERS"] = "fcp show adapter -v";
            CommandsBySectionTitle["FCP-TARGET-CONFIGURATION"] = "fcp config";
            CommandsBySectionTitle["FCP-CFMODE"] = "fcp show cfmode";
            CommandsBySectionTitle["FCP-INITIATOR-STATUS"] = "fcp show initiator -v";
            CommandsBySectionTitle["VFILERS"] = "vfiler status -a";
            CommandsBySectionTitle["AGGR-SHOW_SPACE"] = "aggr show_space";

        }

        /// <summary>
        /// Starts with the standard command runner. CommandRunner has a public setter, so another
        /// IRunCommandsAgainstStorageSystems can replace it before sections are fetched.
        /// </summary>
        public ProvidesAsupSectionContentFromStorageSystem(StorageSystemAccessDetails accessDetails)
        {
            AccessDetails = accessDetails;
            CommandRunner = new RunsCommandsAgainstStorageSystems();
        }

        public static Dictionary<string, string> CommandsBySectionTitle { get; private set; }

        public StorageSystemAccessDetails AccessDetails { get; private set; }

        public IRunCommandsAgainstStorageSystems CommandRunner { get; set; }

        protected override string GetProviderNoun()
        {
            return "storage system";
        }

        protected override IEnumerable<string> GetAvailableSectionNames()
        {
            return CommandsBySectionTitle.Keys.AsEnumerable();
        }

        /// <summary>
        /// A title missing from the table yields null without touching the network. With the
        /// default runner, connection, login and permission failures reach the caller as
        /// CommandRunnerException.
        /// </summary>
        protected override string GetSectionContentByName(string name)
        {
            if (!CommandsBySectionTitle.ContainsKey(name))
            {
                return null;
            }
 
            return CommandRunner.RunCommand(AccessDetails, CommandsBySectionTitle[name]);
        }

        protected override string GetDistinctUserFriendlyIdentifier()
        {
            return AccessDetails.HostName;
        }

        /// <summary>
        /// Names of up to 15 characters are kept whole, dots included. A longer name is cut at its
        /// first dot, so a 24-character dotted name becomes just its first label. A longer name
        /// with no dot stays whole, because Split returns it as the only element.
        /// </summary>
        protected override string GetShortUserFriendlyIdentifier()
        {
            return AccessDetails.HostName.Length <= 15 ? AccessDetails.HostName : AccessDetails.HostName.Split('.').First();
        }

        /// <summary>
        /// Content is produced at request time, so the local clock at this call is reported as the
        /// generation date.
        /// </summary>
        protected override DateTime GetGenerationDate()
        {
            return DateTime.Now;
        }

        protected override string GetDisplayableComment()
        {
            return "Fetched from live storage system";
        }
    }
}
