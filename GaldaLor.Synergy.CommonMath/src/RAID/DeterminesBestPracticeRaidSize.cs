/*
 * Picks a RAID group size for a drive count. The first Given turns a RAID type and its bounds into
 * a parity count and an upper limit, then hands off to the second Given. That overload keeps the
 * whole count as one group when it fits. Otherwise it tries every size from parity + 1 up to the
 * limit and takes the split into the fewest groups with the fewest unfilled slots.
 * RaidGroupRoundingDetail does the arithmetic for each candidate size.
 */
using System;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    /// <summary>
    /// Tries to resolve a given drive count to the best aggregate given the size of a raid group, the parity of
    /// the raid group, and the bounds of fractional drives per raid group allowable.  
    /// </summary>
    public class DeterminesBestPracticeRaidSize
    {
        /// <summary>
        /// Resolves a drive count into a single raid size, given the parameters of the raid type and raid
        /// bounds (the preferred lowbound and preferred high bound).
        /// <para />
        /// This is a convenience function given possess a number of arguments similar to "Given".
        /// </summary>
        /// <param name="driveCount">The initial starting number of drives which we intend to create an aggregate(s) for.</param>
        /// <param name="raidType">This raid type which we should consider in the best practice calculation</param>
        /// <param name="raidBounds">The raid bounds for the raid type <paramref name="raidType"/> and on the platform upon
        /// which it will reside.  <para>This will allow us to respect the low and high ends of the recommended bounds for the raid group</para></param>
        /// <param name="policyRaidMaximum">The policy maximum.  This is used to constrain the <paramref name="raidBounds"/> if the policy maximum
        /// was less than the preferred high bound of the raid bounds.  This allows us to have a "totally preferred" and "still reasonable" set of options
        /// for raid group size.  We will prefer drive counts smaller than the policy maximum so as to produce more equal aggregate sizes.</param>
        /// <returns>The best practice drive count.</returns>
        public static int Given(int driveCount, RaidType raidType, RAIDBounds raidBounds, int policyRaidMaximum)
        {
            // Throws ArgumentException for any RAID type other than RAID_DP, RAID_4 or RAID_0.
            int perGroupParity = raidType.GetParityCountPerGroup();

            int lowBound = raidBounds.LowestPreferred;
            // The policy maximum can only lower the preferred high bound. HighestPreferred 28 with
            // a policy maximum of 24 gives 24, while a policy maximum of 32 leaves 28.
            int highBound = Math.Min(policyRaidMaximum, raidBounds.HighestPreferred);

            return Given(driveCount, perGroupParity, lowBound, highBound);
        }

        /// <summary>
        /// Takes in a drive count, given parity, lower and upper bounds and calculates the best
        /// current raid size.  This might be the same exact drive count as the initial, or some
        /// other one given the parameters of raid group sizes.
        /// </summary>
        /// <param name="driveCount">The total number of drives of a given type which we need to commit</param>
        /// <param name="parityCount">The parity count for the raid type we intend to use to commit the drives</param>
        /// <param name="lowBound">The minimum raid group size we should use</param>
        /// <param name="highBound">The maximum raid group size we should use</param>
        /// <returns></returns>
        public static int Given(int driveCount, int parityCount, int lowBound, int highBound)
        {
            // A count that fits within the high bound is returned unchanged, including zero and
            // counts below lowBound. Past this point the candidate range holds highBound -
            // parityCount sizes. If that is zero, First finds nothing and throws
            // InvalidOperationException; if it is negative, Enumerable.Range throws
            // ArgumentOutOfRangeException.
            if (driveCount <= highBound) return driveCount;

            // The upper bound is always going to be at least as high as
            // the high bound we're going for.
            //
            // The lower bound is going to be the rangeLimiter + 1, since
            // a rangeLimiter of 3 characterizes our need to make RD2 raid groups
            var range = Enumerable.Range(parityCount + 1, highBound - parityCount);

            // There are no details in the set of drive / raid group sizes that is 
            // our current "range" to cause us to ever default to a different set.
            var details = range.Select(raidSize => new RaidGroupRoundingDetail(driveCount, raidSize, parityCount));

            // Keeps the candidates with the fewest raid groups, then takes the one with the least
            // deficiency. Within one group count the deficiency rises with size, so the smallest
            // size that reaches that count wins. Example: 45 drives, parity 2, high bound 20.
            // Sizes 15 through 20 all need 3 groups, with deficiencies 0, 3, 6, 9, 12 and 15, so
            // 15 is returned.
            return details.GroupBy(detail => detail.RaidGroups).OrderBy(group => group.Key).First().OrderBy(group => group.Deficiencies).First().RaidSize;
        }
    }
}
