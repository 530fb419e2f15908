/*
 * Models one kind of drive by type, speed and three capacity figures.
 * GetCapacityForAggregateLimitingPurposes picks which capacity counts against an aggregate size
 * limit, depending on how the ONTAP version enforces it. Equality and hashing use only marketing
 * capacity, type and speed. Drives that differ only in right-sized or physical capacity therefore
 * compare equal.
 */
using System;
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
    /// <summary>
    /// The drive summary defines a model object that refers to a set of drives that are all the same type 
    /// and size.
    /// </summary>
    [Serializable]
    public class DriveSummary
    {
        public DriveSummary(DriveType driveType, decimal rotationalSpeed_kRPM, GB rawMarketingCapacity, GiB rightSizedCapacity, GiB highPhysCapacity)
        {
            DriveType = driveType;
            RotationalSpeed_kRPM = rotationalSpeed_kRPM;
            RawMarketingCapacity = rawMarketingCapacity;
            RightSizedCapacity = rightSizedCapacity;
            HighPhysCapacity = highPhysCapacity;
        }

        /// <summary>
        /// Wraps the plain decimals as GB and GiB through their explicit casts and forwards to the
        /// main constructor.
        /// </summary>
        public DriveSummary(DriveType driveType, decimal rotationalSpeed_kRPM, decimal rawMarketingCapacity_GB, decimal rightSizedCapacity_GiB, decimal highPhysCapacity_GiB)
            : this(driveType, rotationalSpeed_kRPM, (GB)rawMarketingCapacity_GB, (GiB)rightSizedCapacity_GiB, (GiB)highPhysCapacity_GiB) { }

        public decimal RotationalSpeed_kRPM { get; private set; }

        public DriveType DriveType { get; private set; }

        /// <summary>
        /// This is the raw marketing capacity of the drive.  It is (for example) what is 
        /// marketed as a 450GB drive, but the number is actually a base-10 number, e.g. in gigabytes.
        /// </summary>
        public GB RawMarketingCapacity { get; private set; }

        /// <summary>
        /// A right-sized or "optimal capacity" calculation derived from <see cref="RawMarketingCapacity"/>
        /// <para />
        /// This capacity is used to determine the maximum capacity that a drive can be committed to for 
        /// storage purposes.  This is also nominally accepted as the Capacity for aggregates and other 
        /// purposes, and hence is what is referred to in (for example) the right sizing section of technical 
        /// reports and so on.
        /// </summary>
       public GiB RightSizedCapacity { get; private set; }

        /// <summary>
        /// The number of gigabytes (1024^3 bytes) the drive contains when formatted with WAFL
        /// </summary>
        public GiB HighPhysCapacity { get; private set; }

        /// <summary>
        /// Releases that limit by data and parity drives count the full HighPhysCapacity. Releases
        /// that limit by data drives count the right-sized capacity less a 20.5 MiB allowance,
        /// which is converted to GiB before subtracting. Any other limit type throws
        /// ArgumentOutOfRangeException. ExtendsOntapVersion decides which releases fall on which
        /// side.
        /// </summary>
        public GiB GetCapacityForAggregateLimitingPurposes(OntapVersion version)
        {
            switch (version.GetAggregateLimitType())
            {
                case AggregateLimitType.ByDataAndParityDrives:
                    return HighPhysCapacity;
                case AggregateLimitType.ByDataDrives:
                    // Has a smaller WAFL capacity
                    return RightSizedCapacity - (GiB)ImportantConstants.PerDiskOperatingSystemReservation;
                default:
                    throw new ArgumentOutOfRangeException("version.GetAggregateLimitType()");
            }
        }

        /// <summary>
        /// Provides a string representation of the drive summary object
        /// </summary>
        /// <returns>Such as "450GB FC_SAS 10k"</returns>
        public override string ToString()
        {
            return string.Format("{0:F0}GB {1} {2:F0}k", (decimal)RawMarketingCapacity, this.DriveType, this.RotationalSpeed_kRPM);
        }

        /// <summary>
        /// Compares two drive summaries for equality
        /// </summary>
        /// <param name="obj">an arbitrary object, which must be a Drive Summary object in order to compare</param>
        /// <returns>true only of the obj object is a type and value equal to the Drive Summary being observed</returns>
        public override bool Equals(object obj)
        {
            // Requires the exact runtime type DriveSummary, so an instance of a derived type never
            // equals one. It then defers to the typed overload.
            return obj != null && obj.GetType() == typeof(DriveSummary) && this.Equals((DriveSummary)obj);
        }

        /// <summary>
        /// Compare two drive summaries for basic qualities that will make them form the same drive / or report
        /// from the same source table of drives (drives that have the same probable model number).  This is
        /// useful to determine if, for example, a drive "summary" was created that represents the super-set of
        /// drives that can fit in a platform vs. something more specific.
        /// </summary>
        /// <param name="other">The other drive this drive should be compared to/</param>
        /// <returns>true if the two drives may have been manufactured from the same drive, false if
        /// they could not have come from the same source drive</returns>
        public bool Equals(DriveSummary other)
        {
            // A null argument throws NullReferenceException here; only the object overload screens
            // out null. Capacities compare by decimal value, so 450 and 450.0 match.
            return (decimal)RawMarketingCapacity == (decimal)other.RawMarketingCapacity 
                && this.DriveType == other.DriveType 
                && this.RotationalSpeed_kRPM == other.RotationalSpeed_kRPM;
        }

        /// <summary>
        /// Acquire a hash code to be used as a key generator for a series of DriveSummary objects for comparison
        /// </summary>
        /// <returns>a hashcode</returns>
        public override int GetHashCode()
        {
            // XORs the same three fields the typed Equals compares, so the other two capacities
            // play no part in hashing either.
            return RawMarketingCapacity.GetHashCode()
                ^ this.DriveType.GetHashCode()
                ^ RotationalSpeed_kRPM.GetHashCode();
        }
    }
}
