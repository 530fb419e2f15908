/*
 * A mebibyte amount that converts implicitly to KiB, GiB and TiB with factors of 1024, and
 * supports adding, subtracting, and scaling by a plain decimal.
 */
namespace GaldaLor.Synergy.CommonMath.Units
{
	public class MiB : WrappedDecimal
  {
	  public MiB(decimal value) : base(value)
	  {
	  }

	  /// <summary>
	  /// Multiplies by 1024, so 20.5 MiB becomes 20992 KiB.
	  /// </summary>
	  public static implicit operator KiB(MiB value)
    {
      return new KiB(value.Value * 1024);
    }

	  public static explicit operator MiB(decimal value)
    {
      return new MiB(value);
    }

	  /// <summary>
	  /// Divides by 1024, so 20.5 MiB becomes 0.02001953125 GiB; the TiB conversion divides by
	  /// 1048576.
	  /// </summary>
	  public static implicit operator GiB(MiB value)
    {
      return new GiB(value.Value / 1024);
    }

	  public static implicit operator TiB(MiB value)
    {
      return new TiB(value.Value / (1024 * 1024));
    }

	  public static MiB operator +(MiB lval, MiB rval)
    {
      return new MiB(lval.Value + rval.Value);
    }

	  public static MiB operator -(MiB lval, MiB rval)
    {
      return new MiB(lval.Value - rval.Value);
    }

		public static MiB operator*(MiB lval, decimal rval)
		{
		  return new MiB(lval.Value*rval);
		}

	  public static MiB operator/(MiB lval, decimal rval)
	  {
	    return new MiB(lval.Value/rval);
	  }
  }
}
