/*
 * Wraps a decimal as a GiB quantity so capacities are not mixed with bare numbers by accident.
 * Implicit conversions scale the value into KiB, MiB or TiB by powers of 1024, and a decimal
 * becomes GiB implicitly. Arithmetic stays in GiB: two GiB values add or
 * subtract, and a GiB scales by a plain decimal. Every operation returns a new object and reads
 * Value from its operands, so a null operand throws NullReferenceException.
 */
using System;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath.Units
{
    /// <summary>
    /// A wrapped decimal class, used to differentiate GiB from other decimals (such as
    /// MiB, the "/1024" in "GiB" (Gibibyte), and the "Raid Group Size" number).
    /// </summary>
    [Serializable]
    public class GiB : WrappedDecimal
    {
        /// <summary>
        /// Create a new GiB instance given a decimal value.
        /// </summary>
        /// <param name="value">The sets the value to the decimal value provided</param>
        public GiB(decimal value) : base(value) { }
        /// <summary>
        /// Convert from one type of unit to another, or (more usually) include in
        /// an equation with another type of unit
        /// </summary>
        /// <param name="value">The number to convert from this type</param>
        /// <returns></returns>
        public static implicit operator KiB(GiB value)
        {
            // 1048576 is 1024 x 1024 KiB per GiB, so 2 GiB becomes 2097152 KiB. Because the
            // conversion is implicit, a GiB can be passed wherever a KiB is expected.
            return new KiB(value.Value * 1048576);   
        }

        /// <summary>
        /// Convert from one type of unit to another, or (more usually) include in
        /// an equation with another type of unit
        /// </summary>
        /// <param name="value">The number to convert from this type</param>
        /// <returns></returns>
        public static implicit operator MiB(GiB value)
        {
            // Uses 1024 MiB per GiB, so 3 GiB becomes 3072 MiB.
            return new MiB(value.Value * 1024);
        }

        /// <summary>
        /// Allow for implicit conversions from a plain decimal value into a GiB unit
        /// object.
        /// </summary>
        /// <param name="value">The value to convert from</param>
        /// <returns>A GiB holding the given value</returns>
        public static implicit operator GiB(decimal value)
        {
            return new GiB(value);
        }

        /// <summary>
        /// Convert from one type of unit to another, or (more usually) include in
        /// an equation with another type of unit
        /// </summary>
        /// <param name="value">The number to convert from this type</param>
        /// <returns></returns>
        public static implicit operator TiB(GiB value)
        {
            // Decimal division keeps the fraction: 512 GiB becomes 0.5 TiB, and 500 GiB becomes
            // 0.48828125 TiB.
            return new TiB(value.Value / 1024);
        }

        /// <summary>
        /// Overload the "plus" operator to handle adding two GiB objects
        /// </summary>
        /// <param name="lval">on the left side of the plus sign</param>
        /// <param name="rval">on the right side of the plus sign</param>
        /// <returns>the numeric equivalent of lval + rval</returns>
        public static GiB operator +(GiB lval, GiB rval)
        {
            return new GiB(lval.Value + rval.Value);
        }

        /// <summary>
        /// Overload the "minus" operator to handle subtracting two GiB objects
        /// </summary>
        /// <param name="lval">on the left side of the minus sign</param>
        /// <param name="rval">on the right side of the minus sign</param>
        /// <returns>the numeric equivalent of lval - rval</returns>
        public static GiB operator -(GiB lval, GiB rval)
        {
            // The result is not clamped at zero: 10 GiB minus 12 GiB gives -2 GiB.
            return new GiB(lval.Value - rval.Value);
        }

        /// <summary>
        /// Overload the "multiplication" operator to handle scaling a GiB object by a decimal
        /// </summary>
        /// <param name="lval">on the left side of the multiplication sign</param>
        /// <param name="rval">on the right side of the multiplication sign</param>
        /// <returns>the numeric equivalent of lval * rval</returns>
        public static GiB operator *(GiB lval, decimal rval)
        {
            return new GiB(lval.Value * rval);
        }

        /// <summary>
        /// Overload the "division" operator to handle dividing a GiB object by a decimal
        /// </summary>
        /// <param name="lval">on the left side of the division sign</param>
        /// <param name="rval">on the right side of the division sign</param>
        /// <returns>the numeric equivalent of lval / rval</returns>
        public static GiB operator /(GiB lval, decimal rval)
        {
            // A zero divisor throws DivideByZeroException, as decimal division does.
            return new GiB(lval.Value / rval);
        }
    }
}
