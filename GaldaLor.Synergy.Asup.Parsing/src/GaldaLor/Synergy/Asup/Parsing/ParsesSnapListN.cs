/*
 * Reads the SNAP-LIST-N section (snap list -n) into each known volume's snapshot list: date,
 * time, name, and whether SnapMirror or SnapVault holds the snapshot. A volume's list is stored
 * when the next volume heading or the end of the section is reached.
 */
using System;
using System.Collections.Generic;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSnapListN : ParsesAsupSections
    {
        private PortableModel.VolumeRow volume;
        private List<SnapShotInfo> snapshots;

        public ParsesSnapListN(AsupParser parser, string snapListN)
            : base(parser, snapListN)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null)
            {
                StoreSnapshots();
                return;
            }

            var heading = Expressions.SnapListN.LookForVolumeHeading.Match(line);
            if (heading.Success)
            {
                StoreSnapshots();
                volume = FindVolume(heading.Groups["vol"].Value);
                snapshots = new List<SnapShotInfo>();
                return;
            }

            if (volume == null) return;

            var match = Expressions.SnapListN.LookForSnapshotDetails.Match(line);
            if (!match.Success) return;

            var flags = match.Groups["flags"].Value;
            snapshots.Add(new SnapShotInfo
            {
                Month = match.Groups["month"].Value,
                Day = Convert.ToInt32(match.Groups["day"].Value),
                Time = match.Groups["time"].Value,
                Name = match.Groups["name"].Value,
                SnapMirror = flags.Contains("snapmirror"),
                SnapVault = flags.Contains("snapvault"),
            });
        }

        private void StoreSnapshots()
        {
            if (volume != null)
            {
                volume.ImportedSnapShotsDetails = snapshots.ToArray();
            }
        }
    }
}
