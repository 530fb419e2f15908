/*
 * Gigabyte quantity held as a decimal. It converts implicitly to TB by dividing by 1000, and
 * explicitly to and from GiB by going through a byte count. Arithmetic always returns new
 * instances.
 */
namespace GaldaLor.Synergy.CommonMath.Units
{
	using System;

	/// <summary>
	/// GigaBytes, as defined by the common prefix system of 10^9
	/// 
	/// SI prefixes being base 10: http://physics.nist.gov/cuu/Units/units.html
	/// Base 2 prefixes IEC 80000-13:2008
	/// </summary>
	[Serializable]
	public class GB : WrappedDecimal
	{
		public GB(decimal value) : base(value)
		{
		}

		public static implicit operator GB(decimal value)
		{
			return new GB(value);
		}

		public static implicit operator TB(GB value)
		{
			// Hard drive manufacturers use TB to mean 10^12
			return new TB(value.Value / 1000);
		}

		public static explicit operator GiB(GB value)
		{
			decimal decimalInBytes = value.Value * 1000000000;
			// For example, 1000 GB is 10^12 bytes, and dividing by 2^30 gives about 931.32 GiB.
			return new GiB(decimalInBytes / 1073741824);
		}

		/// <summary>
		/// Explicit to signal that this conversion is many-to-one, due to rounding.
		/// </summary>
		public static explicit operator GB(GiB value)
		{
			decimal decimalInBytes = value.Value * 1073741824;
			return new GB(decimalInBytes / 1000000000);
		}

		public static GB operator *(GB lval, int rval)
		{
			return new GB(lval.Value * rval);
		}

		public static GB operator +(GB lval, GB rval)
		{
			return new GB(lval.Value + rval.Value);
		}

		public static GB operator -(GB lval, GB rval)
		{
			return new GB(lval.Value - rval.Value);
		}
	}
}
