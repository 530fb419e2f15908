/*
 * Gives every caller one shared catalogue, read the first time DataManager is used from the
 * catalogue file built into this assembly (Catalogue.xml).
 */
#region Using Directives

using System;
using System.Data;

#endregion

namespace GaldaLor.Synergy.Data
{
	public static class LazyDataManagerLoader
	{
		static readonly Lazy<DM> dataManager = new Lazy<DM>(Load);

		public static DM DataManager
		{
			get { return dataManager.Value; }
		}

		/// <summary>
		/// Reads a new copy of the catalogue from the built-in catalogue file.
		/// </summary>
		internal static DM Load()
		{
			var dm = new DM();
			using (var stream = typeof(DM).Assembly.GetManifestResourceStream("GaldaLor.Synergy.Data.Catalogue.xml"))
				dm.ReadXml(stream, XmlReadMode.IgnoreSchema);
			dm.AcceptChanges();
			return dm;
		}
	}
}
