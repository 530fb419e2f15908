/*
 * Finds the largest drive count, up to a maximum, whose split into best-practice RAID groups
 * leaves the fewest rounding deficiencies. The first overload turns a RAID type and its bounds
 * into a parity count and a preferred size range, then calls the second overload.
 */
using System;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath.RAID
{
  public class DeterminesLargestDriveCountWithBestPracticeBalance
  {
    public static int Given(int maxDriveCount, RaidType raidType, RAIDBounds raidBounds, int policyRaidMaximum)
    {
      int theMaxDrivecount = maxDriveCount;
      int theParityCount = raidType.GetParityCountPerGroup();
      int lowBounds = raidBounds.LowestPreferred;
      // The upper group size is the lower of the policy maximum and the preferred bound, so a
      // policy can shrink groups but never enlarge them.
      int highBounds = Math.Min(policyRaidMaximum, raidBounds.HighestPreferred);
      return DeterminesLargestDriveCountWithBestPracticeBalance.Given(theMaxDrivecount, theParityCount, lowBounds, highBounds);
    }

    public static int Given(int maxDriveCount, int parityCount, int lowBound, int highBound)
    {
      // Candidates run from parityCount + 1 to maxDriveCount; for example, a maximum of 10 with
      // parity 2 gives 3 through 10. maxDriveCount must exceed parityCount, or Range throws
      // (negative count) or First throws (empty sequence).
      var validDriveCounts = Enumerable.Range(parityCount + 1, maxDriveCount - parityCount);
      Func<int,int> bestPracticeRaidForDriveCount = driveCount => DeterminesBestPracticeRaidSize.Given(driveCount, parityCount, lowBound, highBound);
      // Counts are grouped by their Deficiencies score, the group with the lowest score wins, and
      // Max picks the largest count within it.
      return validDriveCounts
        .GroupBy(driveCount => new RaidGroupRoundingDetail(driveCount, bestPracticeRaidForDriveCount(driveCount), parityCount).Deficiencies)
        .OrderBy(group => group.Key)
        .First()
        .Max();
    }
  }
}
