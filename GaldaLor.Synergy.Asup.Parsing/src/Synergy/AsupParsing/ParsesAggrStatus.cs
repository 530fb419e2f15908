/*
 * Walks the aggregate status section as a three-state machine that builds Aggregate rows and links
 * Volume rows to them. LookForAggregateDetails waits for an aggregate header and captures name,
 * state, status and options into fields. It fails on a failed aggregate, refuses one that is not
 * online, and lists a traditional one for the parser's warning and skips it. LookForAggregateStatusAndOptions then appends continuation status
 * and option text until the volume list line appears. At that point the aggregate row is found or
 * added, and each listed volume is found or created and given this aggregate's ID.
 * LookForVolumeDetails keeps reading volume names until a plex line returns control to the header
 * search.
 */
using System;
using System.Text.RegularExpressions;
using System.Linq;
using System.Data;

using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesAggrStatus : ParsesAsupSections
    {
        //--- Fields

        private int aggregateId;
        /// <summary>
        /// Header values wait in fields because the aggregate row is written only when the volume
        /// line arrives, possibly several lines later.
        /// </summary>
        private string aggregateName;
        private string aggregateState;
        private string aggregateStatus;
        private string aggregateOptions;

        //--- Constructor

        /// <summary>
        /// This constructor is used to extract the aggergates and volumes in their hierarchical form.
        /// </summary>
        public ParsesAggrStatus(AsupParser parser, string aggrStatus) : base(parser, aggrStatus)
        {
            NextLineHandler = LookForAggregateDetails;
        }

        //--- Private functions

        private void LookForAggregateDetails(string line)
        {
            // Blank lines are skipped in every state, so they never end a block.
            if(string.IsNullOrEmpty(line))
                return;

            ExtractAggregateInfo(line.Trim());
        }

        private void ExtractAggregateInfo(string line)
        {
            Match match = Expressions.AggrStatus.LookForAggregateDetails.Match(line);

            if(!match.Success)
                return;

            aggregateName = match.Groups["aggr"].ToString().Trim();
            aggregateState = match.Groups["state"].ToString().Trim();
            aggregateStatus = match.Groups["status"].ToString().Trim();
            aggregateOptions = match.Groups["options"].ToString().Trim();

            // The failure check must run first: a failed state is also not online, and would
            // otherwise be reported as a refusal instead of a failure.
            FailParsingIfAggregateStatusIsFailed();
            CheckForParsingRefusal();

            // A traditional volume's aggregate is listed for the parser's warning and its block is
            // skipped.
            if(aggregateStatus.Contains("trad"))
            {
                Parser.TraditionalAggregatesList[aggregateName] = string.Empty;
                return;
            }

            NextLineHandler = LookForAggregateStatusAndOptions;
        }

        private void CheckForParsingRefusal()
        {
            // The state test ignores case.
            if(aggregateState.ToLower() != "online")
                throw Messenger.MakeRefusalException("aggregate in restricted, iron_restricted, or offline state ({0} is {1})", aggregateName, aggregateState);
        }

        private void FailParsingIfAggregateStatusIsFailed()
        {
            // Only the exact lowercase word matches here; other casings fall through to the
            // refusal check.
            if(aggregateState.Equals("failed"))
                throw Messenger.MakeFailureException("Failed aggregate found: {0}", aggregateName);
        }

        private void LookForAggregateStatusAndOptions(string line)
        {
            if(string.IsNullOrEmpty(line))
                return;

            // The volume list line is checked before the continuation pattern, so its text is
            // never appended as status.
            Match testForAggregateBeingAVolume = Expressions.AggrStatus.LookForAggregateVolumeLine.Match(line);
            if(testForAggregateBeingAVolume.Success)
            {
                InsertAggregateRow();
                // The same line carries the first volume names in its vol capture.
                ExtractVolumeInfo(testForAggregateBeingAVolume.Groups["vol"].Value.Trim());
                NextLineHandler = LookForVolumeDetails;
                return;
            }
            
            ExtractAggregateStatusAndOptions(line.Trim());
        }

        private void ExtractAggregateStatusAndOptions(string line)
        {
            Match match = Expressions.AggrStatus.LookForAggregateStatusAndOptions.Match(line);

            if(!match.Success)
                return;

            string testStatus = match.Groups["status"].ToString().Trim();
            string testOptions = match.Groups["options"].ToString().Trim();

            // Empty captures are skipped so that no stray separators are appended.
            if(testStatus != string.Empty)
                AppendStatusWithCommaIfNecessary(testStatus);
            if(testOptions != string.Empty)
                AppendOptionsWithCommaIfNecessary(testOptions);
        }

        private void AppendStatusWithCommaIfNecessary(string status)
        {
            // Example: "a," plus "b" gives "a, b", and "a" plus "b" also gives "a, b".
            if(aggregateStatus.EndsWith(","))
                aggregateStatus += " " + status;
            else
                aggregateStatus += ", " + status;
        }

        private void AppendOptionsWithCommaIfNecessary(string options)
        {
            if(aggregateOptions.EndsWith(","))
                aggregateOptions += " " + options;
            else
                aggregateOptions += ", " + options;
        }
		
		/// <summary>
		/// This method will attempt to find an exsiting agg on our controller
		/// if it exists we will return it.
		/// </summary>
		/// <returns>AggregateRow if agg is owned by our controller else null</returns>
        private AggregateRow FindAggregateOnOurController(string aggrName)
        {
            EnumerableRowCollection<AggregateRow> aggrRows = PortableModel.Aggregate.Cast<AggregateRow>();
            return (from a in aggrRows
                               where a.ControllerId == SendingController.ControllerId
                               select a)
                              .Where(a => a.Name.Equals(aggrName))
                              .FirstOrDefault();
        }

        private void InsertAggregateRow()
        {
            AggregateRow aggrRow = FindAggregateOnOurController(aggregateName);

            if(aggrRow == null)
            {
                aggrRow = PortableModel.Aggregate.NewAggregateRow();
                aggrRow.Name = aggregateName;
                aggrRow.ControllerId = SendingController.ControllerId;
                PortableModel.Aggregate.AddAggregateRow(aggrRow);
            }

            // Status and options are written only while still null, so values already set on an
            // existing row are kept.
            if(aggrRow.IsCommaDelimitedStatusNull())
                aggrRow.CommaDelimitedStatus = aggregateStatus;

            if(aggrRow.IsCommaDelimitedOptionsNull())
                aggrRow.CommaDelimitedOptions = aggregateOptions;

            // Held for the volume rows created next, which all take this ID.
            aggregateId = aggrRow.AggregateId;
        }

        private void LookForVolumeDetails(string line)
        {
            if(string.IsNullOrEmpty(line))
                return;

            Match plexLine = Expressions.AggrStatus.LookForPlexInfoLine.Match(line);
            if(plexLine.Success)
            {
                // The plex line closes the volume list, and the next aggregate header is searched
                // for.
                NextLineHandler = LookForAggregateDetails;
            }
            else
            {
                ExtractVolumeInfo(line);
            }
        }

        private void ExtractVolumeInfo(string line)
        {
            // The splitter may produce empty pieces; those are dropped below.
            string[] volNames = Expressions.AggrStatus.AggregateVolumeLineSplitter.Split(line);

            for(int i = 0; i < volNames.Length; i++)
            {
                if(volNames[i].Trim() != string.Empty)
                {
                    CreateNewVolumeWithThisAggregateAsItsParent(volNames[i].Trim());
                }
            }
        }

        /// <summary>
        /// This method will attempt to get the exsiting volume owned by the controller
        /// If the volume exsits it will return it otherwise it will return null
        /// </summary>
        private VolumeRow FindExistingVolumeOwnedByOurController(string volumeName)
        {
            // IsControllerIdNull is tested first because reading a null column of a typed row
            // throws; the first match by name is returned.
            VolumeRow row = (from vr in PortableModel.Volume.Cast<VolumeRow>()
                             where !vr.IsControllerIdNull() && vr.ControllerId == SendingController.ControllerId
                             select vr)
                            .Where(vr => vr.Name.Equals(volumeName))
                            .FirstOrDefault();
            return row;
        }

        private void CreateNewVolumeWithThisAggregateAsItsParent(string volName)
        {
            VolumeRow volumeRowForThisAggregate = FindExistingVolumeOwnedByOurController(volName);

            if(volumeRowForThisAggregate == null)
            {
                volumeRowForThisAggregate = PortableModel.Volume.NewVolumeRow();
                volumeRowForThisAggregate.Name = volName;
                volumeRowForThisAggregate.ControllerId = SendingController.ControllerId;
                PortableModel.Volume.AddVolumeRow(volumeRowForThisAggregate);
            }
            // A volume that already exists is also re-parented to this aggregate.
            volumeRowForThisAggregate.AggregateId = aggregateId;
        }
    }
}
