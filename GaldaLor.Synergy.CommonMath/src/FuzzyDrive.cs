/*
 * Identifies a drive only by its whole-number marketing capacity and its type. Equality and
 * hashing both use those two fields, so equal drives group together as set or dictionary keys.
 */
namespace GaldaLor.Synergy.CommonMath
{
	using System;

	[Serializable]
	public class FuzzyDrive
	{
		public int RawMarketingCapacity_GB { get; set; }

		public DriveType DriveType { get; set; }

		public override string ToString()
		{
			return string.Format("{0}GB {1}", this.RawMarketingCapacity_GB, this.DriveType);
		}

		public override bool Equals(object obj)
		{
			// The exact type check means a subclass instance never equals a FuzzyDrive.
			return obj != null && obj.GetType() == typeof(FuzzyDrive) && this.Equals((FuzzyDrive)obj);
		}

		public bool Equals(FuzzyDrive other)
		{
			return other != null && this.RawMarketingCapacity_GB == other.RawMarketingCapacity_GB && this.DriveType.Equals(other.DriveType);
		}

		public override int GetHashCode()
		{
			return this.RawMarketingCapacity_GB.GetHashCode() ^ this.DriveType.GetHashCode();
		}
	}
}
