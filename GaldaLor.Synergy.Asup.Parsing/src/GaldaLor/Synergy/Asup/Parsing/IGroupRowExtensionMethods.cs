/*
 * Keeps an igroup's members (initiator names) in its SpaceDelimitedMemberList column.
 */
using System.Linq;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public static class IGroupRowExtensionMethods
    {
        /// <summary>
        /// Adds the member once; the igroup row already belongs to the controller that reported it.
        /// </summary>
        public static void RegisterMemberForController(this PortableModel.IGroupRow igroupRow, PortableModel.ControllerRow controller, string member)
        {
            var members = igroupRow.IsSpaceDelimitedMemberListNull() ? new string[0] : igroupRow.SpaceDelimitedMemberList.Split(' ');
            if (!members.Contains(member))
            {
                igroupRow.SpaceDelimitedMemberList = string.Join(" ", members.Concat(new[] { member }));
            }
        }
    }
}
