/*
 * Keeps per-drive-type caps on RAID group size in a private dictionary that only a getter and
 * setter pair can reach. A drive type with no entry reads as int.MaxValue, and storing
 * int.MaxValue removes an existing entry, so on both sides that value means no custom limit.
 */
using GaldaLor.Synergy.CommonMath;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.Logging.Aspects;
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Model.Things
{
	/// <summary>This is the basis of all reliability setup.  By limiting the acceptable risk of data loss (as a percentage per year)
	/// the policy controls the RAID parity rate as well as the size of RAID groups.</summary>
	[AutoNotifyPropertyChanged]
	[ElsatraModelLogging(Mode = ElsatraModelLoggingMode.CopyAndPaste)]
	[Serializable]
	public class RaidPolicy : Policy
	{
        /// <summary>
        /// Created in the constructor and never replaced in this class, so the getter and setter
        /// never find it null.
        /// </summary>
        private Dictionary<DriveType, int> CustomLimitOnRaidSizeByDriveType { get; set; }

		public RaidPolicy()
		{
            this.CustomLimitOnRaidSizeByDriveType = new Dictionary<DriveType, int>();
        }

        /// <summary> For Big Data uses, it can be useful to have a recommended size of
        /// RAID Groups and/or RAID Pools that differs from the maximum number the 
        /// algorithm may choose.  The argument is a driveType with the return being
        /// the custom limit of RaidSize, or int.MaxValue, if none exists for the
        /// type specified.  The returned value should be applied after the other
        /// automatic determination - the custom size overrules the auto-calcualted 
        /// value, not the other way around. </summary>
        public int GetCustomLimitOnRaidSizeByDriveType(DriveType driveType)
        {
            // Example: with 14 stored for one drive type, that type returns 14, while every other
            // type falls through to int.MaxValue.
            if (this.CustomLimitOnRaidSizeByDriveType.ContainsKey(driveType))
            {
                return this.CustomLimitOnRaidSizeByDriveType[driveType];
            }
            return Int32.MaxValue;
        }

        /// <summary> For Big Data uses, it can be useful to have a recommended size of
        /// RAID Groups and/or RAID Pools that differs from the maximum number the 
        /// algorithm may choose.  If a new value is supplied, the custom limit is set to
        /// it, and if int.MaxValue is supplied, any custom limit on RaidSize by DriveType
        /// (if any) is removed. </summary>
        public void SetCustomLimitOnRaidSizeByDriveType(
            DriveType driveType, int newLimit)
        {
            // Removal happens only when the key already exists. A MaxValue for a type with no
            // entry takes the else branch and is stored, and the getter still reads back the same
            // int.MaxValue. Zero or negative limits are stored as given.
            if (newLimit == Int32.MaxValue &&
                this.CustomLimitOnRaidSizeByDriveType.ContainsKey(driveType))
            {
                this.CustomLimitOnRaidSizeByDriveType.Remove(driveType);
            }
            else
            {
                this.CustomLimitOnRaidSizeByDriveType[driveType] = newLimit;
            }
        }
    }
}
