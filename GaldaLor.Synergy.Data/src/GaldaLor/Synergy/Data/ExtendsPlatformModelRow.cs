/*
 * What a platform model row says about its hardware: whether it is built into a shelf, how many
 * controllers it has, which drives its built-in shelf takes, and the names to look its picture up by.
 */
#region Using Directives

using System.Collections.Generic;
using System.Linq;

using static GaldaLor.Synergy.Data.DM;

#endregion

namespace GaldaLor.Synergy.Data
{
	public static class ExtendsPlatformModelRow
	{
		/// <summary>
		/// A model is embedded when it sits in a shelf of its own (FAS2040 in its 12-drive chassis).
		/// </summary>
		public static bool IsEmbedded(this PlatformModelRow platformModel)
		{
			return !platformModel.IsEmbeddedShelfIdNull();
		}

		/// <summary>
		/// Controllers per chassis times chassis: 2 for an HA pair in one chassis or in two.
		/// </summary>
		public static int GetControllerCount(this PlatformModelRow platformModel)
		{
			return platformModel.ControllerCountPerChassis * platformModel.ChassisCount;
		}

		/// <summary>
		/// The drive bindings of the shelf the model is built into; none for a model that is not
		/// embedded.
		/// </summary>
		public static IEnumerable<BoundShelfDriveRow> GetEmbeddedDriveShelfBindings(this PlatformModelRow platformModel)
		{
			return platformModel.IsEmbedded() ? platformModel.ShelfRow.GetBoundShelfDriveRows() : Enumerable.Empty<BoundShelfDriveRow>();
		}

		/// <summary>
		/// V-Series models (V3140...) put their drives behind other vendors' arrays.
		/// </summary>
		public static bool IsVSeriesSystem(this PlatformModelRow platformModel)
		{
			return platformModel.Name.StartsWith("V");
		}

		/// <summary>
		/// The model's name, then its family's name.
		/// </summary>
		public static IEnumerable<string> GetIdentifiersForImageLookups(this PlatformModelRow platformModel)
		{
			return new[] {platformModel.Name, platformModel.PlatformFamilyRow.Name};
		}
	}
}
