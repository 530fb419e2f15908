/*
 * Reads the DF-A section (kilobytes) into each known aggregate's consumption figures, the
 * aggregate row and its snapshot row as DF-R's volume rows are read.
 */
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
            if (aggregate != null)
            {
                AddDfRow(ConsumptionOf(aggregate), match, snapshot.Success);
            }
        }
    }
}
