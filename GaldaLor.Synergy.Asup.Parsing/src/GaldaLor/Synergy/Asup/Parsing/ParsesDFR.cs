/*
 * Reads the DF-R section (kilobytes) into each known volume's consumption figures: the volume
 * row gives data used, space available and LUN reservation; the snapshot row gives the snapshot
 * reserve and what snapshots use. Both rows add to the totals.
 */
namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesDFR : ParsesAsupSections
    {
        public ParsesDFR(AsupParser parser, string dfr)
            : base(parser, dfr)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            // The snapshot pattern is tried first; the volume pattern never matches a snapshot row.
            var snapshot = Expressions.DFR.LookForVolumeSnapshotDetails.Match(line);
            var match = snapshot.Success ? snapshot : Expressions.DFR.LookForVolumeDetails.Match(line);
            if (!match.Success) return;

            var volume = FindVolume(match.Groups["vol"].Value);
            if (volume == null) return;

            var consumption = ConsumptionOf(volume);
            AddDfRow(consumption, match, snapshot.Success);
            long reserved;
            if (!snapshot.Success && long.TryParse(match.Groups["reserved"].Value, out reserved))
            {
                consumption.LunReserved = reserved;
            }
        }
    }
}
