/*
 * Reads the DF-A section (kilobytes) into each known aggregate's consumption figures, the
 * aggregate row and its snapshot row as DF-R's volume rows are read.
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesDFA : ParsesAsupSections
    {
        public ParsesDFA(AsupParser parser, string dfa)
            : base(parser, dfa)
        {
            NextLineHandler = HandleAllLines;
        }

        private void HandleAllLines(string line)
        {
            if (line == null) return;

            // The aggregate pattern also matches a snapshot row with a numeric capacity, so the
            // snapshot pattern goes first.
            var snapshot = Expressions.DFA.LookForAggregateSnapshotDetails.Match(line);
            var match = snapshot.Success ? snapshot : Expressions.DFA.LookForAggregateDetails.Match(line);
            if (!match.Success) return;

            var aggregate = FindAggregate(match.Groups["aggr"].Value);
            if (aggregate == null) return;

            var consumption = ConsumptionOf(aggregate);
            long size = Convert.ToInt64(match.Groups["size"].Value);
            long used = Convert.ToInt64(match.Groups["used"].Value);
            long avail = Convert.ToInt64(match.Groups["avail"].Value);
            consumption.TotalSizeIncludingSnapshotReserve += size;
            consumption.TotalAvailableIncludingSnapshotReserve += avail;
            if (snapshot.Success)
            {
                consumption.SizeOfSnapshotReserve = size;
                consumption.UsedBySnapshots = used;
            }
            else
            {
                consumption.UsedByData = used;
                consumption.AvailableForAdditionalData = avail;
            }
        }
    }
}
