/*
 * Reads the per-volume table of the AGGR-SHOW_SPACE section (aggr show_space): what each known
 * volume has allocated in its aggregate and what it uses there, metadata included. A table starts
 * at its heading and ends at the first other non-blank line.
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesAggrShowSpace : ParsesAsupSections
    {
        public ParsesAggrShowSpace(AsupParser parser, string aggrShowSpace)
            : base(parser, aggrShowSpace)
        {
            NextLineHandler = LookForVolumeHeading;
        }

        private void LookForVolumeHeading(string line)
        {
            if (line != null && Expressions.AggrShowSpace.LookForVolumeHeading.IsMatch(line))
            {
                NextLineHandler = LookForVolumeDetails;
            }
        }

        private void LookForVolumeDetails(string line)
        {
            if (string.IsNullOrWhiteSpace(line)) return;

            var match = Expressions.AggrShowSpace.LookForVolumeDetails.Match(line);
            if (!match.Success)
            {
                NextLineHandler = LookForVolumeHeading;
                return;
            }

            var volume = FindVolume(match.Groups["volume"].Value);
            if (volume == null) return;

            var consumption = ConsumptionOf(volume);
            consumption.Allocated = Convert.ToInt64(match.Groups["allocated"].Value);
            consumption.UsedIncludingMetadataToMaintainFlexibleVolume = Convert.ToInt64(match.Groups["used"].Value);
        }
    }
}
