/*
 * Turns a DriveRow into a DriveSummary. GetDriveClass maps the row's drive type text to a
 * DriveType, and GetCapacitySummary pairs that type with the drive speed, the marketing capacity
 * as GB, and the right-sized and physical capacities converted from KiB to GiB. Any failure in
 * classification stops the summary from being built.
 */
#pragma warning disable 1591
namespace GaldaLor.Synergy.CommonMath
{
	using System;
	using static GaldaLor.Synergy.Data.DM;

	using GaldaLor.Synergy.CommonMath.Units;

	public static class DriveRowExtensions
	{
        /// <summary>
        /// Factory method for producing a new DriveSummary from an instance of a DriveRow
        /// </summary>
        /// <returns>Returns a constructed DriveSummary</returns>
        public static DriveSummary GetCapacitySummary(this DriveRow driveRow)
		{
			if (driveRow == null)
			{
				throw new ArgumentNullException("driveRow");
			}

			return new DriveSummary(
                                    driveRow.GetDriveClass(),
									driveRow.DriveSpeed,
                                    (GB)driveRow.MarketingCapacity_GB,
                                    (GiB)(KiB)driveRow.RightSizedCapacity_KiB,
                                    (GiB)(KiB)driveRow.HighPhysCapacity_KiB);
		}

        /// <summary>
        /// Factory method for producing the correct DriveType class
        /// </summary>
	    public static DriveType GetDriveClass(this DriveRow driveRow)
	    {
            if (driveRow == null)
            {
                throw new ArgumentNullException("driveRow");
            }

            
            // A missing type gets its own message, separate from an unrecognised one, and both
            // name the part number.
            if (!driveRow.IsDriveTypeNull())
            {
                 
                // The checks are ordinal substring tests made in order, so a type such as
                // "SAS/SATA" is classed as SATA, and lowercase text matches nothing and throws
                // below.
                if (driveRow.DriveType.Contains("SATA"))
                {
                    return DriveType.SATA;
                }
                 else if (driveRow.DriveType.Contains("FC") || driveRow.DriveType.Contains("SAS"))
                {
                    return DriveType.FC_SAS;
                }
                 else if (driveRow.DriveType.Contains("SSD"))
                {
                    return DriveType.SSD;
                }
                else
                {
                    string errorMessage = string.Format("Unknown drive type: {0} for {1}",
                        driveRow.DriveType, driveRow.PartNumber);
                    throw new NotImplementedException(errorMessage);
                }
            }
            else
            {
                string errorMessage = string.Format("Missing drive type: for {0}", 
                    driveRow.PartNumber);
                throw new NotImplementedException(errorMessage);
            }

           
        }
	}
}
