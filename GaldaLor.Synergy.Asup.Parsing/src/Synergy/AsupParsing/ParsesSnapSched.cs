/*
 * Reads snapshot schedule lines that each name either a volume or an aggregate, and stores the
 * schedule text on the sending controller's matching row, creating the row if needed. The trimmed,
 * lowercased type capture picks the branch: exactly volume takes the volume path, and every other
 * type takes the aggregate path. Unlike the reserve sections, a schedule is written only when the
 * row has none yet, so the first schedule recorded for a name is kept. The shared fields carry the
 * captured name and schedule from ExtractInfo into the insert methods.
 */
using System;
using System.Text.RegularExpressions;
using System.Linq;
using System.Data;

using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSnapSched : ParsesAsupSections
    {
        //--- Fields

        private string volumeName;
        private string aggregateName;
        private string snapSched;

        //--- Constructor

        /// <summary>
        /// This method will attempt parse the snap sched data from the ASUP.
        /// </summary>
        public ParsesSnapSched(AsupParser parser, string snapSched) : base(parser, snapSched)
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
            Match match = Expressions.SnapSched.LookForVolumeOrAggregateDetails.Match(line);
            if(!match.Success)
                return;

            // Example: a type capture of " Volume " becomes volume and goes to the volume branch.
            string type = match.Groups["type"].Value.Trim().ToLower();
            snapSched = match.Groups["snapsched"].Value.Trim();
            if(IsTraditional(match.Groups["name"].Value.Trim()))
                return;

            if(type.Equals("volume"))
            {
                volumeName = match.Groups["name"].Value.Trim();
                InsertVolumeRowIfNotExist();
            }
            else
            {
                aggregateName = match.Groups["name"].Value.Trim();
                InsertAggregateRowIfNotExist();
            }
        }

        /// <summary>
        /// This method will attempt to get the exsiting volume owned by the controller
        /// If the volume exsits it will return it otherwise it will return null
        /// </summary>
        private VolumeRow FindExistingVolumeOwnedByOurController(string volumeName)
        {
            return (from vr in PortableModel.Volume.Cast<VolumeRow>()
                             where !vr.IsControllerIdNull() && vr.ControllerId == SendingController.ControllerId
                             select vr)
                            .Where(vr => vr.Name.Equals(volumeName))
                            .FirstOrDefault();
		}

		private void InsertVolumeRowIfNotExist()
		{
			// A blank volume name is skipped; the aggregate branch has no such check.
			if (volumeName.Trim() != string.Empty)
			{
				VolumeRow volumeRow = FindExistingVolumeOwnedByOurController(volumeName);

				if (volumeRow == null)
				{
					volumeRow = PortableModel.Volume.NewVolumeRow();
					volumeRow.Name = volumeName;
					// Setting ControllerRow sets the parent relation, which fills ControllerId, so
					// later lookups by ID find this row.
					volumeRow.ControllerRow = SendingController;
					PortableModel.Volume.AddVolumeRow(volumeRow);
				}

				// A schedule already on the row is kept; only a null column is filled.
				if (volumeRow.IsSnapSchedNull())
					volumeRow.SnapSched = snapSched;
			}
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

		private void InsertAggregateRowIfNotExist()
		{
			AggregateRow aggrRow = FindAggregateOnOurController(aggregateName);

			if (aggrRow == null)
			{
				aggrRow = PortableModel.Aggregate.NewAggregateRow();
				aggrRow.Name = aggregateName;
				aggrRow.ControllerId = SendingController.ControllerId;
				PortableModel.Aggregate.AddAggregateRow(aggrRow);
			}

			// Same rule for aggregates: the first schedule stored for this aggregate stays.
			if (aggrRow.IsSnapSchedNull())
				aggrRow.SnapSched = snapSched;
		}
    }
}
