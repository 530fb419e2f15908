/*
 * Turns the initiator-group section into IGroup rows for the sending controller, using two line
 * handlers that swap with each other. LookForGroupNameAndOSType waits for a group header line. On
 * a match it creates a row with name, protocol and OS type, adds the row unless this controller
 * already has a group of that name, and switches to LookForIGroupOSTypeAndMembers. That handler
 * registers member lines against the controller and applies later OS-type lines. It ignores the
 * multipathing line and sends any other line back to the header search, so a new header starts the
 * next group. The igroupRow field carries the current group between calls.
 */
using System;
using System.Text.RegularExpressions;
using System.Linq;
using static GaldaLor.Synergy.Model.Portability.PortableModel;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesInitiatorGroups : ParsesAsupSections
    {
        //--- Fields

        private IGroupRow igroupRow;

        //--- Constructor

        public ParsesInitiatorGroups(AsupParser parser, string initiatorGroups)
            : base(parser, initiatorGroups)
        {
            NextLineHandler = LookForGroupNameAndOSType;
        }

        //--- Private functions

        private void LookForGroupNameAndOSType(string line)
        {
            if(line == null) return;

            Match match = Expressions.InitiatorGroups.LookForIGroupNameAndType.Match(line);
            if(match.Success)
            {
                igroupRow = PortableModel.IGroup.NewIGroupRow();
                igroupRow.ControllerId = SendingController.ControllerId;
                igroupRow.Name = match.Groups["igroup_name"].ToString();
                igroupRow.Protocol = match.Groups["igroup_type"].ToString();
                UpdateIGroupRowForOSType(match);
                AddIGroupRow();
                NextLineHandler = LookForIGroupOSTypeAndMembers;
            }
        }

        private void LookForIGroupOSTypeAndMembers(string line)
        {
            if(line == null) return;

            if(igroupRow == null)
                return;

            Match iGroupMemberMatch = Expressions.InitiatorGroups.LookForIGroupMembers.Match(line);
            Match iGroupOSTypeMatch = Expressions.InitiatorGroups.LookForIGroupOSType.Match(line);

            // Members are tested first, so a line matching both patterns is treated as a member
            // and not as an OS type.
            if(iGroupMemberMatch.Success)
            {
                string member = iGroupMemberMatch.Groups["igroup_member"].ToString();
                igroupRow.RegisterMemberForController(SendingController, member);
            }
            else if(iGroupOSTypeMatch.Success)
            {
                UpdateIGroupRowForOSType(iGroupOSTypeMatch);
            }
            else if(!line.Contains("Host Multipathing Software:"))
            {
                // This line may be the next group's header; if it does not match, the line is
                // dropped and the member-reading state stays in place.
                LookForGroupNameAndOSType(line);
            }
        }
        
        private void UpdateIGroupRowForOSType(Match match)
        {
            if(match.Groups["os_type"] != null)
            {
                igroupRow.OSType = match.Groups["os_type"].ToString();
            }
        }

        private void AddIGroupRow()
        {
            // Names are unique only per controller, so the lookup filters by the sending
            // controller's ID and then by name; a duplicate is not added to the table.
            IGroupRow existingIGroupRow = FindExistingIGroupOwnedByOurController(igroupRow.Name);
            if(existingIGroupRow == null)
            {
                {
                    PortableModel.IGroup.AddIGroupRow(igroupRow);
                }
            }
        }

        private IGroupRow FindExistingIGroupOwnedByOurController(string igroupName)
        {
            return (from grp in PortableModel.IGroup.Cast<IGroupRow>()
                             where grp.ControllerId == SendingController.ControllerId
                             select grp)
                            .Where(grp => grp.Name.Equals(igroupName))
                            .FirstOrDefault();
        }
    }
}
