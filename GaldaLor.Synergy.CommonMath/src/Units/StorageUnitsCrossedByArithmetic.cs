/*
 * Holds the scale factors for decimal and binary storage units, the TB unit type with its
 * conversions, and a Sum extension for GiB sequences. Conversions between decimal and binary units
 * pass through bytes: multiply by the source unit's factor, then divide by the target unit's
 * factor. Explicit casts guard every crossing between the decimal and binary families, while TB to
 * GB, within the decimal family, is implicit.
 */
using System.Collections.Generic;
using System.Linq;
using System.Diagnostics.CodeAnalysis;

namespace GaldaLor.Synergy.CommonMath.Units
{
    /// <summary>
    /// This class provides a static container for binary storage unit shifter values
    /// </summary>
    static class BinaryStorageUnitShifters
    {
        /// <summary>
        /// This is the binary shift to go from one to another unit
        /// </summary>
        internal static readonly decimal ShiftOne = 1024M;
        /// <summary>
        /// This is the binary shift to go from one to two other units
        /// </summary>
        internal static readonly decimal ShiftTwo = 1048576M;
        /// <summary>
        /// This is the binary shift to go from one to three other units
        /// </summary>
        internal static readonly decimal ShiftThree = 1073741824M;
        /// <summary>
        /// This is the binary shift to go from one to four other units
        /// </summary>
        internal static readonly decimal ShiftFour = 1099511627776M;
    }

    /// <summary>
    /// This static class provides binary shifter values for decimal storage units
    /// </summary>
    static class DecimalStorageUnitShifters
    {
        ///<summary>
        /// The binary shift to go from one kiB to a decimal kB
        ///</summary>
        internal static readonly decimal ShiftOne = 1000.0M;

        /// <summary>
        /// The binary shift to go from one MiB to a decimal MB
        /// </summary>
        internal static readonly decimal ShiftTwo = 1000000.0M;

        /// <summary>
        /// The binary shift to go from one GiB to a decimal GB
        /// </summary>
        internal static readonly decimal ShiftThree = 1000000000.0M;

        /// <summary>
        /// The binary shift to go from one TiB to a decimal TB
        /// </summary>
        internal static readonly decimal ShiftFour = 1000000000000.0M;
    }

    /// <summary>
    /// This class represents a storage unit measure in TB
    /// </summary>
    public class TB : WrappedDecimal
    {
        /// <summary>
        /// This is the accepted constructor for new TB instances from this
        /// assembly module (and thus derived classes)
        /// </summary>
        /// <param name="value">The value in TB</param>
        public TB(decimal value) : base(value) { }
        /// <summary>
        /// A<c> TB </c> was just cast implicitly to a <c>GB</c>; do the conversion.
        /// </summary>
        /// <param name="value">The value to convert</param>
        /// <returns>A new instance of <c>GB</c></returns>
        public static implicit operator GB(TB value)
        {
            // TB and GB differ by one power of 1000, so a single factor converts between them: 2.5
            // TB becomes 2500 GB. Being implicit, this applies wherever a TB is passed where a GB
            // is expected.
            return new GB(value.Value * DecimalStorageUnitShifters.ShiftOne);
        }
        /// <summary>
        /// A decimal value was just cast explicitly to a <c>TB</c> representation
        /// </summary>
        /// <param name="value">The value to convert</param>
        /// <returns>A new instance of <c>TB</c></returns>
        public static explicit operator TB(decimal value)
        {
            // Explicit, so a bare decimal never becomes TB without a visible cast. There is no
            // range check, so negative values pass through unchanged.
            return new TB(value);
        }
        /// <summary>
        /// A<c>TB</c> value was just explicitly converted to <c>TiB</c>; do the calculation.
        /// </summary>
        /// <param name="value">The TB value to convert.</param>
        /// <returns>A new <c>TiB</c> instance.</returns>
        public static explicit operator TiB(TB value)
        {
            // Converts to bytes first: 1 TB is 10^12 bytes.
            var interumValue = value.Value * DecimalStorageUnitShifters.ShiftFour;

            // Dividing by 1024^4 gives about 0.9095 TiB for 1 TB. Values above roughly 7.9 × 10^16
            // TB overflow the decimal byte step and throw OverflowException.
            return new TiB(interumValue / BinaryStorageUnitShifters.ShiftFour);
        }
        /// <summary>
        /// A<c>TiB</c> value was just explicitly converted to <c>TB</c>; do the calculation.
        /// </summary>
        /// <param name="value">The TiB value to convert.</param>
        /// <returns>A new <c>TB</c> instance.</returns>
        public static explicit operator TB(TiB value)
        {
            // Multiplies by 1024^4 to get bytes, so 1 TiB is 1,099,511,627,776 bytes.
            var interumValue = value.Value * BinaryStorageUnitShifters.ShiftFour;

            // Dividing by 10^12 gives about 1.0995 TB for 1 TiB, the inverse of the TB-to-TiB
            // conversion up to decimal rounding.
            return new TB(interumValue / DecimalStorageUnitShifters.ShiftFour);
        }
    }

    /// <summary>
    /// Provides a <c>Sum</c> extension for  <c>IEnumerable</c> of <c>GiB</c> that makes it easier to sum
    /// labeled capacity values
    /// </summary>
    public static class ProvidesSumExtensionMethodToEnumerablesOfUnits
    {
        /// <summary>
        /// This implements .Sum for <c>IEnumerable</c> of <c>GiB</c>.
        /// </summary>
        /// <param name="capacities">The list to sum</param>
        /// <returns>THe sum</returns>
        public static GiB Sum(this IEnumerable<GiB> capacities)
        {
            // Each GiB is cast to decimal and the values are added with LINQ's decimal Sum. An
            // empty sequence gives a GiB of 0, and a null sequence throws ArgumentNullException
            // from Select.
            return new GiB(capacities.Select((c) => (decimal)c).Sum());
        }
    }
}
