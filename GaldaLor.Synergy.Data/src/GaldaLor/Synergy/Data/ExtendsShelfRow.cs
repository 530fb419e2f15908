/*
 * What a shelf row says about its hardware: how it is cabled, what kind of shelf it is, and the
 * fewest drives it may hold.
 */
#region Using Directives

using System;
using System.Linq;

using static GaldaLor.Synergy.Data.DM;

#endregion

namespace GaldaLor.Synergy.Data
{
	public static class ExtendsShelfRow
	{
		/// <summary>
		/// DS14 shelves sit on Fibre Channel loops; the others on SAS stacks.
		/// </summary>
		public static ShelfConnectionType GetConnectionType(this ShelfRow shelf)
		{
			return shelf.ShelfName.StartsWith("DS14") ? ShelfConnectionType.FC : ShelfConnectionType.SAS;
		}

		/// <summary>
		/// Fc for a Fibre Channel shelf, otherwise the shelf class its name starts with (DS4243 for
		/// "DS4243"), or Undetermined.
		/// </summary>
		public static ShelfClass GetClass(this ShelfRow shelf)
		{
			if (shelf.GetConnectionType() == ShelfConnectionType.FC)
				return ShelfClass.Fc;
			return Enum.GetValues(typeof(ShelfClass)).Cast<ShelfClass>()
			           .Where(c => shelf.ShelfName.StartsWith(c.ToString())).DefaultIfEmpty(ShelfClass.Undetermined).First();
		}

		/// <summary>
		/// The fewest drives the shelf may be sold with; 0 when the catalogue gives none.
		/// </summary>
		public static int GetMinDriveCount(this ShelfRow shelf)
		{
			return shelf.IsMinDriveCountNull() ? 0 : shelf.MinDriveCount;
		}
	}
}
