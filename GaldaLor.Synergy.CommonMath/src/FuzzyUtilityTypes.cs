/*
 * Defines two small value holders used by sizing and spare calculations: FuzzyShelf, a name plus a
 * slot count with value equality, and FuzzyDriveSizingDetails, which pairs a DriveSummary with a
 * spindle speed. FuzzyShelf sends both Equals and GetHashCode through its nested
 * FuzzyShelfComparer, so the override pair and any collection built with that comparer agree on
 * which shelves are duplicates. FuzzyDriveSizingDetails stores its summary at construction and
 * reads its three capacities from that summary on every access. It infers a drive class from the
 * speed alone.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Diagnostics.CodeAnalysis;

namespace GaldaLor.Synergy.CommonMath
{
    /// <summary>
    /// This class represents a fuzzy shelf that might be specified by a user and the
    /// spare count calculator could return.
    /// </summary>
    [Serializable]
    public class FuzzyShelf
    {
        /// <summary>
        /// The human readable name of the shelf for which this instance
        /// is a stand-in.
        /// </summary>
        public string Name { get; set; }

        /// <summary>
        /// The number of drives this shelf can accomodate at once
        /// </summary>
        public int SlotCount { get; set; }

        /// <summary>
        /// Generates a human readable representation for the fuzzy shelf
        /// </summary>
        /// <returns>A string describing the shelf's capacity.</returns>
        public override string ToString()
        {
            // SlotCount is an int, so F0 prints it with no decimals; a shelf with 24 slots ends in
            // "(Capacity:  24)", with two spaces before the number.
            return string.Format("{0}  (Capacity:  {1:F0})", Name, SlotCount);
        }

        #region Implicit Equality Comparer and Equals Override Pair
        /// <summary>
        /// Checks this instance and another object for value equality
        /// </summary>
        /// <returns>True if the other object is an equal <see cref="FuzzyShelf"/>; false otherwise.</returns>
        public override bool Equals(object obj)
        {
            // A null argument fails this type test too, so Equals(null) returns false instead of
            // throwing.
            if (!(obj is FuzzyShelf))
            {
                return false;
            }

            // The type test above means the cast cannot give null here. Going through the same
            // comparer as GetHashCode keeps equal shelves hashing alike.
            return new FuzzyShelfComparer().Equals(this, obj as FuzzyShelf);
        }

        /// <summary>
        /// Generates a value equality-based hash code
        /// </summary>
        /// <returns>An int hashcode.</returns>
        public override int GetHashCode()
        {
            // Uses the same comparer as Equals, so two shelves that compare equal always produce
            // the same hash code.
            return new FuzzyShelfComparer().GetHashCode(this);
        }
        #endregion
        #region Equality comparer
        /// <summary>
        /// Implements value-based equality for determining if two instances
        /// might represent the same shelf configuration.
        /// </summary>
        public class FuzzyShelfComparer : IEqualityComparer<FuzzyShelf>
        {
            /// <summary>
            /// Checks two <see cref="FuzzyShelf"/> instances for value equality
            /// </summary>
            /// <param name="shelf1">The first shelf to consider</param>
            /// <param name="shelf2">The second shelf to consider</param>
            /// <returns>True if both names and slot counts are equal; false otherwise</returns>
            public bool Equals(FuzzyShelf shelf1, FuzzyShelf shelf2)
            {
                // Two null references count as the same shelf; the next check makes exactly one
                // null unequal to any shelf.
                if (shelf1 == null && shelf2 == null)
                {
                    return true;
                }

                if (shelf1 == null || shelf2 == null)
                {
                    return false;
                }

                // Guards the call on shelf1.Name below, because only the first name is null here.
                // The reverse case, a non-null first name against a null second, is left to
                // string.Equals, which returns false for a null argument.
                if (shelf1.Name == null && shelf2.Name != null)
                {
                    return false;
                }

                var namesAreNull = shelf1.Name == null && shelf2.Name == null;

                // Two null names short-circuit to equal. Otherwise string.Equals compares
                // ordinally and case-sensitively, so names that differ only in case make the
                // shelves unequal.
                var namesAreEqual = namesAreNull || (shelf1.Name.Equals(shelf2.Name));

                var slotCountsAreEqual = shelf1.SlotCount == shelf2.SlotCount;

                return namesAreEqual && slotCountsAreEqual;
            }
            /// <summary>
            /// Generates a value-equality-based hash code.
            /// </summary>
            /// <param name="obj">The thing we need a hash code for.</param>
            /// <returns>An <c>int</c> hash code derived from the value of the FuzzyShelf.</returns>
            public int GetHashCode(FuzzyShelf obj)
            {
                // Bitshifting because we have no logical basis for preferring ^ or >>
                return (obj.Name??"(null)").GetHashCode() ^ (obj.SlotCount.GetHashCode() >> 3);
            }
        }
        #endregion
    }
    /// <summary>
    /// This class represents the specific drive sizes whose sizing should be calculated,
    /// along with the auxiliary information required to calculate drive sizes.
    /// </summary>
    public class FuzzyDriveSizingDetails
    {
        /// <summary>
        /// Instantiates a new instance of the <see cref="FuzzyDriveSizingDetails"/> class
        /// describing the characteristics and sizing of a drive
        /// </summary>
        /// <param name="capacitySummary">A <see cref="DriveSummary"/> which summarizes the capacity of a given drive</param>
        /// <param name="rotationSpeed_kRPM">The nominal rotational speed of the drive, in kRPM</param>
        public FuzzyDriveSizingDetails(DriveSummary capacitySummary, decimal rotationSpeed_kRPM)
        {
            // The summary is stored as given, with no null check. With a null summary,
            // MarketingCapacity, RightSizedCapacity, HighPhysCapacity and ToString all throw when
            // read.
            DriveCapacitySummary = capacitySummary;
            DriveSpeed_kRPM = rotationSpeed_kRPM;
        }

        /// <summary>
        ///  Gets the <see cref="DriveSummary"/> represents that capacity-based portions of this
        ///  fuzzy drive.
        /// </summary>
        public DriveSummary DriveCapacitySummary { get; private set; }

        /// <summary>
        /// Gets the marketing capacity of a drive.
        /// </summary>
        public GaldaLor.Synergy.CommonMath.Units.GB MarketingCapacity { get { return DriveCapacitySummary.RawMarketingCapacity; } }

        /// <summary>
        /// Gets the right-sized capacity of a drive
        /// </summary>
        public GaldaLor.Synergy.CommonMath.Units.GiB RightSizedCapacity { get { return DriveCapacitySummary.RightSizedCapacity; } }

        /// <summary>
        /// Gets the high physical capacity of a drive--the largest capacity
        /// that can be made available through 24/7s artifical right-sizing.
        /// </summary>
        public GaldaLor.Synergy.CommonMath.Units.GiB HighPhysCapacity { get { return DriveCapacitySummary.HighPhysCapacity; } }

        /// <summary>
        /// Gets or sets the rotational speed of the drive, in kRPM (i.e., SSDs are 50.0)
        /// </summary>
        public decimal DriveSpeed_kRPM { get; set; }

        /// <summary>
        /// Creates a human-readable form for this instance
        /// </summary>
        /// <returns>A human readable string</returns>
        public override string ToString()
        {
            // The capacity is formatted through its own ToString, and the speed is shown with two
            // decimals, so a speed of 7.2 prints as "7.20kRPM".
            return string.Format("{0} at {1:F2}kRPM", this.MarketingCapacity, this.DriveSpeed_kRPM);
        }

        /// <summary>
        /// This gets a drive class value inferred from the drive speed
        /// </summary>
        public DriveType InferredClass
        {
            get
            {
                // Only exact decimal values match. Decimal equality ignores trailing zeros, so
                // 15.00m still counts as FC_SAS, but 14.9m or 12m falls through to the last
                // branch.
                if (DriveSpeed_kRPM == 15.0m || DriveSpeed_kRPM == 10.0m)
                {
                    return DriveType.FC_SAS;
                }
                else if (DriveSpeed_kRPM == 7.2m || DriveSpeed_kRPM == 5.4m)
                {
                    return DriveType.SATA;
                }
                else if (DriveSpeed_kRPM == 50m)
                {
                    return DriveType.SSD;
                }
                else
                {
                    // Any speed not listed above, including 0, is reported as LUN.
                    return DriveType.LUN;
                }
            }
        }
    }
}
