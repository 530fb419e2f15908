/*
 * Kibibyte quantity held as a decimal. It converts implicitly to MiB, GiB and TiB by dividing by
 * 1024, 1024² and 1024³, and its arithmetic always returns new instances.
 */
namespace GaldaLor.Synergy.CommonMath.Units
{
	/// <summary>
	/// KibiBytes, as defined by the EIC prefix system of 2^10
	/// </summary>
	public class KiB : WrappedDecimal
	{

		public KiB(decimal value)
			: base(value)
		{
		}

		public static explicit operator KiB(decimal value)
		{
			return new KiB(value);
		}

		public static implicit operator MiB(KiB value)
		{
			return new MiB(value.Value / 1024);
		}

		public static implicit operator GiB(KiB value)
		{
			// For example, 2097152 KiB divided by 1048576 gives 2 GiB.
			return new GiB(value.Value / 1048576);
		}

		public static implicit operator TiB(KiB value)
		{
			return new TiB(value.Value / 1073741824);
		}

		public static KiB operator +(KiB lval, KiB rval)
		{
			return new KiB(lval.Value + rval.Value);
		}

		public static KiB operator -(KiB lval, KiB rval)
		{
			return new KiB(lval.Value - rval.Value);
		}

		public static KiB operator *(KiB lval, decimal rval)
		{
			return new KiB(lval.Value * rval);
		}

		public static KiB operator /(KiB lval, decimal rval)
		{
			return new KiB(lval.Value / rval);
		}
	}
}
