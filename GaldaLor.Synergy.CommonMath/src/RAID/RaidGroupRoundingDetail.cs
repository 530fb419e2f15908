/*
 * For one candidate group size, computes how many RAID groups a drive count needs and how many
 * slots the last group leaves empty. DeterminesBestPracticeRaidSize builds one of these per
 * candidate size and ranks them by these two numbers. Every value is fixed in the constructor.
 */
using System;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    /// <summary>
    /// Allows us to take note of the number of drives per raid group,
    /// the number of raid groups and the deficiency or difference between
    /// the number of driveCount in the aggregate and a set format/multiple of a specified
    /// number of driveCount per raid group.
    /// </summary>
    public class RaidGroupRoundingDetail
    {
        /// <summary>
        /// Create a "rounding detail instance" state detector which will allow you
        /// to view aggregate configuration details regarding a given number of drives 
        /// per raid group across a given aggregate and the round-up or deficiency
        /// for a given configuration in the drives parameter that results.
        /// </summary>
        /// <param name="driveCount">The number of driveCount given</param>
        /// <param name="raidSize">The size or range of the raid group</param>
        public RaidGroupRoundingDetail(int driveCount, int raidSize, int parityPerGroup)
        {
            int remainder = 0;
            // A raidSize of 0 makes Math.DivRem throw DivideByZeroException.
            int divisor = Math.DivRem(driveCount, raidSize, out remainder);

            int raidGroups;

            // Both non-zero remainder branches add one group. So RaidGroups is always driveCount
            // divided by raidSize, rounded up, whether or not the leftover is larger than the
            // parity count.
            if (remainder == 0)
            {
                // Great ! The number of driveCount was straight divisible
                // by the raid size, so we have raidGroups times raidsize
                // drives available to us.
                raidGroups = divisor;
            }
            else if (remainder <= parityPerGroup)
            {
                // expected deficiencies, add another raidGroup
                raidGroups = divisor + 1;
            }
            else
            {
                // drive removal/disk pull case, add another raidGroup
                raidGroups = divisor + 1;
            }

            RaidGroups = raidGroups;
            // Counts the slots left empty when the drives are spread over whole groups. Example:
            // 45 drives at size 16 give quotient 2 and remainder 13; 13 exceeds parity 2, so there
            // are 3 groups and 16 x 3 - 45 = 3. At size 15 the remainder is 0, giving 3 groups and
            // deficiency 0.
            Deficiencies = raidSize * RaidGroups - driveCount;
            this.RaidSize = raidSize;
            this.DriveCount = driveCount;
            this.ParityPerGroup = parityPerGroup;
        }

        /// <summary>
        /// The parity per raid group
        /// </summary>
        public int ParityPerGroup { get; private set; }

        /// <summary>
        /// The size of one raid group - how many drives are in a single contiguous raid group in the aggregate
        /// </summary>
        public int RaidSize { get; private set; }

        /// <summary>
        /// The total number of drives in the aggregate, in all raid groups together
        /// </summary>
        public int DriveCount { get; private set; }

        /// <summary>
        /// The total number of raid groups in the aggregate out of the total drives
        /// <note>This is a calculated value, based on the raid size, drive count, and rounding rules - it does not account
        /// for things like root aggregate count or cannonical replication group, those have to be applied *after*
        /// this function results.</note> 
        /// </summary>
        public int RaidGroups { get; private set; }
        
        /// <summary>
        /// The deficiency of space/capacity won't be accounted for, since these are just calculated values, not used
        /// in capacity the way the total level of drives are.
        /// </summary>
        public int Deficiencies { get; private set; }
    }
}
