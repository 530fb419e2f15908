/*
 * Narrows the drive-shelf bindings that the platform model's built-in shelf supports to those
 * whose drive is also bound to this platform.
 */
#region Using Directives

using System.Collections.Generic;
using System.Data;
using System.Linq;

using static GaldaLor.Synergy.Data.DM;

#endregion

namespace GaldaLor.Synergy.Data
{
	public static class ExtendsBoundPlatformOSRow
	{
		/// <summary>
		/// Gets the rows from boundShelfDrive whose models match the
		/// type embedded in the platformModel, which are also bound into
		/// the ones bound to this platform (via boundPlatformOSDrive).
		/// </summary>
		public static IEnumerable<BoundShelfDriveRow> GetEmbeddedDriveShelfBindings(this BoundPlatformOSRow boundPlatform)
		{
			// A set holds the platform's drive ids so that each lookup is cheap and repeated ids
			// count once.
			var compatibleDriveIds = new HashSet<int>(boundPlatform.GetBoundPlatformOSDriveRows().Select(b => b.DriveId));

			// Distinct drops any binding row that the platform-model lookup returns more than
			// once.
			return ExtendsPlatformModelRow.GetEmbeddedDriveShelfBindings(boundPlatform.PlatformModelRow)
			                              .Where(b => compatibleDriveIds.Contains(b.DriveId))
			                              .Distinct();
		}
	}
}
