/*
 * Clamps a value into the range min to max: below min gives min, above max gives max.
 */
namespace GaldaLor.Synergy.CommonMath
{
	using System;

	public static class ExtendsComparables
	{
		public static T Constrain<T>(this T value, T min, T max) where T : IComparable<T>
		{
			if (value.CompareTo(min) < 0)
			{
				return min;
			}

			return value.CompareTo(max) <= 0 ? value : max;
		}
	}
}
