/*
 * Reads per-aggregate snapshot reserve lines and stores each value on the sending controller's
 * Aggregate row, adding the row when the aggregate is not yet in the model. Each match sets the
 * aggregateName and aggregateSnapReserve fields. InsertAggregateRowIfNotExist then uses those
 * fields for the lookup and the write.
 */
using System;
using System.Text.RegularExpressions;
using System.Linq;
using System.Data;

using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSnapReserveA : ParsesAsupSections
    {
        //--- Fields

        private string aggregateName;
        /// <summary>
        /// Not reset between lines: an empty reserve capture keeps the previous aggregate's value,
        /// or 0 at first.
        /// </summary>
        private int aggregateSnapReserve;

        //--- Constructor

        public ParsesSnapReserveA(AsupParser parser, string snapReserveA)
            : base(parser, snapReserveA)
        {
            NextLineHandler = HandleAllLines;
        }

        //--- Private functions

        private void HandleAllLines(string line)
        {
            if(line == null) return;
            ExtractInfo(line);
        }

        private void ExtractInfo(string line)
        {
            Match match = Expressions.SnapReserveA.LookForAggregateDetails.Match(line);

            if(!match.Success)
                return;
			
            aggregateName = match.Groups["aggr"].Value;
            if(IsTraditional(aggregateName))
                return;
            string snapReserve = match.Groups["snapreserve"].Value;
			
            if(!string.IsNullOrEmpty(snapReserve))
                aggregateSnapReserve = Convert.ToInt32(snapReserve);

            InsertAggregateRowIfNotExist();
        }

        private AggregateRow FindAggregateOnOurController(string aggrName)
        {
            EnumerableRowCollection<AggregateRow> aggrRows = PortableModel.Aggregate.Cast<AggregateRow>();
            return (from a in aggrRows
                                where a.ControllerId == SendingController.ControllerId
                                select a)
                          .Where(a => a.Name.Equals(aggrName))
                          .FirstOrDefault();
        }

        /// <summary>
        /// This method will add the aggregate entry to the controller if it doesn't exist.
        /// </summary>
        private void InsertAggregateRowIfNotExist()
        {
            // There is no blank-name check here; whatever the name capture holds is looked up and,
            // if absent, added as a new row.
            AggregateRow aggrRow = FindAggregateOnOurController(aggregateName);

            if(aggrRow == null)
            {
                aggrRow = PortableModel.Aggregate.NewAggregateRow();
                aggrRow.Name = aggregateName;
                aggrRow.ControllerId = SendingController.ControllerId;
                PortableModel.Aggregate.AddAggregateRow(aggrRow);
            }

            // Written on every match, so a later line for the same aggregate replaces an earlier
            // value.
            aggrRow.SnapReserve = aggregateSnapReserve;
        }
    }
}
