/*
 * The older entry point to the catalogue: each call loads a new DM from the same built-in
 * catalogue file that LazyDataManagerLoader reads. StandardModule lets Visual Basic callers that
 * import this namespace call LoadDataManagerBasics() unqualified, as they do.
 */
#region Using Directives

using GaldaLor.Synergy.Data;

using Microsoft.VisualBasic.CompilerServices;

#endregion

namespace com.galdalor.pelnevan.synergy.dbapi20
{
	[StandardModule]
	public static class ResourceLoader
	{
		public static DM LoadDataManagerBasics()
		{
			return LazyDataManagerLoader.Load();
		}
	}
}
