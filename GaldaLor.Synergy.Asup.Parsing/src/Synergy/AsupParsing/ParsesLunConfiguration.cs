/*
 * Builds Lun and LunMapping rows from the LUN section. Each line is first tried as a LUN header. A
 * match creates a LUN row with its path and size, plus its volume and qtree on the sending
 * controller where found, and makes it the current LUN. Any other line is tried as a detail line,
 * whose space reservation, multiprotocol type and igroup mappings are applied to the current LUN.
 * Volumes, qtrees and igroups are found through dictionaries filled from the sending controller's
 * rows on first use. Those rows must therefore be in the model before the first lookup, and rows
 * added later are not seen.
 */
using System;
using System.Collections.Generic;
using static GaldaLor.Synergy.Model.Portability.PortableModel;
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesLunConfiguration : ParsesAsupSections
    {
        //--- Fields

        LunRow currentLun;
        /// <summary>
        /// Keyed as volume/qtree, the same form the qtree lookup builds from a LUN header.
        /// </summary>
        Dictionary<string, QtreeRow> qtreeCache;
        Dictionary<string, VolumeRow> volumeCache;
        private Dictionary<string, IGroupRow> igroupCache;

        //--- Constructor

        public ParsesLunConfiguration(AsupParser parser, string lunConfiguration)
            : base(parser, lunConfiguration)
        {
            NextLineHandler = HandleAllLines;
        }

        //--- Private functions

        /// <summary>
        /// This will go through the text and extract the LUN configuration and its details if they exist.
        /// </summary>
        private void HandleAllLines(string line)
        {
            if(line == null) return;
            // A line that matched as a header is never also read for details.
            if(!FoundAndHandledInitialLunConfigurationLine(line))
                FindAndHandleExtraInformation(line);
        }

        private bool FoundAndHandledInitialLunConfigurationLine(string line)
        {
            Match match = Expressions.LunConfiguration.LookForLunConfiguration.Match(line);
            if(match.Success)
                ExtractLunConfiguration(match);
            return match.Success;
        }

        private void ExtractLunConfiguration(Match match)
        {
            // An unmatched group yields an empty string rather than null, so callers test only for
            // emptiness.
            Func<string, string> group = grp => match.Groups[grp].Value.Trim();

            LunRow lun = PortableModel.Lun.NewLunRow();
            lun.FullPath = group("path");
            string volName = group("vol");
            string qtreeName = group("qtree");

            // An empty qtree capture leaves QtreeRow unset; a qtree name not found on this
            // controller sets it to null, and so does an unknown volume below.
            if(qtreeName.Length > 0)
                lun.QtreeRow = FindQtreeOwnedByOurController(volName, qtreeName);
            lun.VolumeRow = FindVolumeOwnedByOurController(volName);
            // Convert.ToInt64 throws on empty or non-numeric size text, which ends the parse.
            lun.Size_Bytes = Convert.ToInt64(group("size"));

            PortableModel.Lun.AddLunRow(lun);

            // Detail lines after this header apply to this LUN until the next header replaces it.
            currentLun = lun;
        }

        private void FindAndHandleExtraInformation(string line)
        {
            Match match = Expressions.LunConfiguration.LookForLunConfigurationDetails.Match(line);

            if(!match.Success)
                return;

            Func<string, string> group = grp => match.Groups[grp].Value.Trim();

            // Each field is optional; an empty capture leaves that property unchanged, so one
            // detail line may set any subset of the three.
            SetLunSpaceReservationIfFound(group("spaceRes"));
            SetLunMultiprotocolTypeIfFound(group("multiprotocolType"));
            SetLunMappingIfFound(group("igroup_mapping"));
        }

        private void SetLunSpaceReservationIfFound(string value)
        {
            if(string.IsNullOrEmpty(value))
                return;

            // Only the exact lowercase words are accepted; any other text fails the whole parse.
            switch(value)
            {
                case "enabled": currentLun.SpaceReservationIsEnabled = true;
                    break;
                case "disabled": currentLun.SpaceReservationIsEnabled = false;
                    break;
                default: throw Messenger.MakeFailureException("Invalid LUN reservation state (\"{0}\")", value);
            }
        }

        private void SetLunMultiprotocolTypeIfFound(string value)
        {
            if(string.IsNullOrEmpty(value))
                return;
            currentLun.MultiProtocolType = value;
        }

        private void SetLunMappingIfFound(string value)
        {
            if(string.IsNullOrEmpty(value))
                return;

            string[] mappings = Expressions.LunConfiguration.LUNMappingsLineSplitter.Split(value);

            foreach(string mapping in mappings)
            {
                string[] split = Expressions.LunConfiguration.LUNGroupMappingLineSplitter.Split(mapping);

                // The value is split into single mappings, and each mapping into an igroup name
                // and an address; a piece that does not give exactly two parts is skipped.
                if(split.Length == 2)
                    AddLunMappingRow(split[0], split[1]);
            }
        }

        private void AddLunMappingRow(string igroupName, string address)
        {
            IGroupRow igroup = FindIGroupOwnedByOurController(igroupName);

            if(igroup == null)
            {
                // An unknown igroup is tolerated only while the model's IGroup table is empty. The
                // count spans all controllers, so groups held by any other controller are enough
                // to make the mismatch fatal.
                if(PortableModel.IGroup.Count > 0)
                    throw Messenger.MakeFailureException("Mismatch between the files: Lun {0} maps to igroup {1}, which doesn't exist.", currentLun.FullPath, igroupName);
                return;
            }

            LunMappingRow lunMapping = PortableModel.LunMapping.NewLunMappingRow();
            lunMapping.LunRow = currentLun;
            lunMapping.IGroupRow = igroup;
            // Convert.ToInt32 throws if the address text is not an integer.
            lunMapping.Address = Convert.ToInt32(address);

            PortableModel.LunMapping.AddLunMappingRow(lunMapping);
        }

        private void InitializeQtreeCacheIfRequired()
        {
            if(qtreeCache != null)
                return;

            qtreeCache = new Dictionary<string, QtreeRow>();
            string key;
            foreach(VolumeRow volume in SendingController.GetVolumeRows())
            {
                foreach(QtreeRow qtree in volume.GetQtreeRows())
                {
                    // Example: volume vol1 holding qtree q2 gives the key vol1/q2.
                    key = string.Format("{0}/{1}", volume.Name, qtree.Name);
                    qtreeCache[key] = qtree;
                }
            }
        }

        private void InitializeVolumeCacheIfRequired()
        {
            if(volumeCache != null)
                return;

            volumeCache = new Dictionary<string, VolumeRow>();
            foreach(VolumeRow volume in SendingController.GetVolumeRows())
            {
                // Where two volumes share a name, the one enumerated last is kept.
                volumeCache[volume.Name] = volume;
            }
        }

        /// <summary>
        /// This method will check if the qtree is owned by our controller, if so it will return the
        /// QtreeRow otherwise it will just return null
        /// </summary>
        /// <param name="volName">string value</param>
        /// <param name="qtreeName">string value</param>
        /// <returns>Null if the qtree is NOT owned by our controller</returns>
        private QtreeRow FindQtreeOwnedByOurController(string volName, string qtreeName)
        {
            InitializeQtreeCacheIfRequired();
            string key = string.Format("{0}/{1}", volName, qtreeName);
            if(qtreeCache.ContainsKey(key))
                return qtreeCache[key];
            return null;
        }

        /// <summary>
        /// This method will check if the volume is owned by our controller, if so it will return the
        /// VolumeRow otherwise it will return null
        /// </summary>
        /// <returns>VolumeRow if owned by our controller, null otherwise.</returns>
        private VolumeRow FindVolumeOwnedByOurController(string name)
        {
            InitializeVolumeCacheIfRequired();
            if(volumeCache.ContainsKey(name))
                return volumeCache[name];
            return null;
        }
        
        private IGroupRow FindIGroupOwnedByOurController(string name)
        {
            InitializeIGroupCacheIfRequired();
            if(igroupCache.ContainsKey(name))
                return igroupCache[name];
            return null;
        }

        private void InitializeIGroupCacheIfRequired()
        {
            if(igroupCache != null)
                return;

            igroupCache = new Dictionary<string, IGroupRow>();
            foreach(IGroupRow igroup in SendingController.GetIGroupRows())
            {
                // Where two igroups share a name, the one enumerated last is kept.
                igroupCache[igroup.Name] = igroup;
            }
        }
    }
}
