/*
 * Marks each known volume listed in the SIS-STAT section (deduplication status) as deduplicated.
 */
namespace GaldaLor.Synergy.Asup.Parsing
{
    /// <summary>
    /// Volumes with no row under the sending controller are skipped, as FindVolume searches only
    /// that controller's rows.
    /// </summary>
    public class ParsesSisStat : ParsesAsupSections
    {
        public ParsesSisStat(AsupParser parser, string sisStat)
            : base(parser, sisStat)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            // The closing null line needs no work here, since nothing is held between lines.
            if (line == null) return;

            // Header lines fail this pattern and are skipped; "/vol/vol2/" and "/vol/vol2" both
            // give vol2.
            var match = Expressions.SisStat.LookForVolumeDetails.Match(line);
            if (!match.Success) return;

            var volume = FindVolume(match.Groups["vol"].Value);
            if (volume != null)
            {
                // This creates empty consumption figures if no earlier section made them.
                ConsumptionOf(volume).Deduped = true;
            }
        }
    }
}
