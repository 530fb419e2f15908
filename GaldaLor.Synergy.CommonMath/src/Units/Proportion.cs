/*
 * A decimal wrapper limited to the closed range 0 to 1; the constructor and the cast from decimal
 * both throw ArgumentOutOfRangeException outside that range, and the cast back to decimal never
 * fails. Both casts are implicit, as the callers that assign a decimal reserve use them.
 */
using System;

namespace GaldaLor.Synergy.CommonMath.Units
{
  [Serializable]
  public class Proportion:WrappedDecimal
  {
    public Proportion(decimal proportion)
      : base(proportion)
    {
      if (proportion < 0 || proportion > 1)
      {
        throw new ArgumentOutOfRangeException("proportion");
      }
    }

    public override string ToString()
    {
      // The "p2" format prints a percentage with two decimals, so 0.1 prints as 10.00 % under the
      // current culture's rules.
      return Value.ToString("p2");
    }

    public static implicit operator Proportion(decimal proportion)
    {
      return new Proportion(proportion);
    }

    public static implicit operator decimal(Proportion proportion)
    {
      return proportion.Value;
    }
  }
}
