/*
 * Reads the DF-S section into each known volume's space savings (kilobytes saved and percent),
 * in either of its two column layouts.
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesDFS : ParsesAsupSections
    {
        public ParsesDFS(AsupParser parser, string dfs)
            : base(parser, dfs)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            var match = Expressions.DFS.LookForVolumeConsumptionFormat1.Match(line);
            if (!match.Success) match = Expressions.DFS.LookForVolumeConsumptionFormat2.Match(line);
            if (!match.Success) return;

            var volume = FindVolume(match.Groups["vol"].Value);
            if (volume == null) return;

            var consumption = ConsumptionOf(volume);
            consumption.Saved = Convert.ToInt64(match.Groups["saved"].Value);
            consumption.SavedPct = Convert.ToInt64(match.Groups["saved_pct"].Value);
        }
    }
}
