/*
 * Wraps a decimal as a TiB quantity. It converts implicitly down to KiB, MiB and GiB by powers of
 * 1024, converts implicitly from decimal, and does TiB-only arithmetic that returns new objects.
 */
using System;

namespace GaldaLor.Synergy.CommonMath.Units
{
    [Serializable]
    public class TiB : WrappedDecimal
    {
        public TiB(decimal value) : base(value) { }

        public static implicit operator KiB(TiB value)
        {
            // 1073741824 is 1024 x 1024 x 1024 KiB per TiB, so 0.5 TiB becomes 536870912 KiB.
            return new KiB(value.Value * (1073741824));
        }

        public static implicit operator MiB(TiB value)
        {
            return new MiB(value.Value * (1048576));
        }

        public static implicit operator GiB(TiB value)
        {
            // 2 TiB becomes 2048 GiB.
            return new GiB(value.Value * (1024));
        }

        public static implicit operator TiB(decimal value)
        {
            return new TiB(value);
        }

        public static TiB operator +(TiB lval, TiB rval)
        {
            return new TiB(lval.Value + rval.Value);
        }

        public static TiB operator -(TiB lval, TiB rval)
        {
            return new TiB(lval.Value - rval.Value);
        }

        public static TiB operator *(TiB lval, decimal rval)
        {
            return new TiB(lval.Value * rval);
        }

        public static TiB operator /(TiB lval, decimal rval)
        {
            return new TiB(lval.Value / rval);
        }
    }
}
