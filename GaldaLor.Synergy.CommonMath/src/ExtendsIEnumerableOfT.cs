/*
 * Copies a sequence into a new HashSet, dropping duplicates under default equality.
 */
namespace GaldaLor.Synergy.CommonMath
{
	using System.Collections.Generic;

	/// <summary>
	/// Provides helpful extensions to the IEnumerable interface
	/// </summary>
	public static class ExtendsIEnumerableOfT
	{
		public static HashSet<T> ToHashSet<T>(this IEnumerable<T> sequence)
		{
			return new HashSet<T>(sequence);
		}
	}
}
