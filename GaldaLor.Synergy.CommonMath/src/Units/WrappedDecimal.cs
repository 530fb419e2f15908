/*
 * Base class for the unit types. It holds one decimal in a publicly settable Value, defaults to
 * zero, and converts to decimal only by explicit cast. Its equality and text output take the
 * concrete unit type into account.
 */
using System;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath.Units
{
    [Serializable]
    /// <summary>
    /// A wrapped decimal class, used to differentiate GB (8.55GB) from other decimals (such as
    /// $8.55 or 8.55%) and to other numbers used in various areas of the code, like CommonMath,
    /// or Throughput.
    /// </summary>
    public class WrappedDecimal
    {
        /// <summary>
        /// Zero-arg default constructor, to make sure we always have a decimal number with
        /// a value of zero in case something wants to sort or include these modified types
        /// while they're uninitialized.
        /// </summary>
        public WrappedDecimal() : this(0) {}

        /// <summary>
        /// Create a new GB instance given a decimal value.
        /// </summary>
        /// <param name="value">The sets the value to the decimal value provided</param>
        public WrappedDecimal(decimal value)
        {
            this.Value = value;
        }

        /// <summary>
        /// Return the contained value as a plain decimal
        /// </summary>
        public decimal Value { get; set; }

        /// <summary>
        /// Allow for implicit conversions between unit objects and their underlying/contained
        /// value.  Useful for equations, etc. where the conversion might be annoying or not
        /// desirable/simple
        /// </summary>
        /// <param name="victim">The value to convert from</param>
        /// <returns>The underlying (contained) value</returns>
        public static explicit operator decimal(WrappedDecimal victim)
        {
            // A null argument throws NullReferenceException.
            return victim.Value;
        }

        /// <summary>
        /// Determines if the object passed has a type and a value equal to this one
        /// </summary>
        /// <param name="obj">The victim object to compare to this one</param>
        /// <returns>true if they are equal, false otherwise</returns>
        public override bool Equals(object obj)
        {
            WrappedDecimal one = obj as WrappedDecimal;

            if (one == null)
            {
                return false;
            }

            // Both the runtime type and the value must match, so GiB(1) never equals TiB(1), and
            // GiB(1024) never equals TiB(1) despite the same size. Decimal equality ignores
            // trailing zeros, so 1.0 equals 1.00.
            return one.GetType().Equals(this.GetType()) && one.Value.Equals(this.Value);
        }

        /// <summary>
        /// Return a hash code associated with this wrapped decimal
        /// </summary>
        /// <returns>a scalar hash code</returns>
        public override int GetHashCode()
        {
            // Hashes only Value. Equal objects therefore share a hash, while GiB(1) and TiB(1)
            // share one without being equal.
            return Value.GetHashCode();
        }

        /// <summary>
        /// Returns a string representation of the GB object, such as "9.5GB"
        /// </summary>
        /// <returns>A string representing the contained value and units</returns>
        public override string ToString()
        {
            // Appends the runtime type's name as the unit: GiB(2.5) prints "2.5GiB", and a plain
            // WrappedDecimal prints "2.5WrappedDecimal".
            return string.Format("{0}{1}", this.Value, this.GetType().Name);
        }
    }
}
