/*
 * Holds marketing capacity in GB, usable capacity in GiB and drive counts together, and adds two
 * summaries part by part into a new instance so results can be totalled. Every part starts at
 * zero, so a new instance adds nothing to a sum.
 */
#pragma warning disable 1591

using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
	/// <summary>
	/// Contains a capacity (marketing and usable) and a count together
	/// </summary>
	public class DriveCountAndCapacitySummary
	{
		public DriveCountAndCapacitySummary()
		{
			this.UsableCapacity_GiB = (GiB)0m;
			this.MarketingCapacity_GB = (GB)0m;
			this.DriveCountSummary = new DriveCountSummary(0, 0);
		}

		public GB MarketingCapacity_GB { get; set; }

		public GiB UsableCapacity_GiB { get; set; }

		public DriveCountSummary DriveCountSummary { get; set; }

		public static DriveCountAndCapacitySummary operator +(DriveCountAndCapacitySummary a, DriveCountAndCapacitySummary b)
		{
			// Both operands and their properties must be non-null, because their members are read
			// directly; neither operand is changed.
			return new DriveCountAndCapacitySummary
			{
				MarketingCapacity_GB = a.MarketingCapacity_GB + b.MarketingCapacity_GB,
				UsableCapacity_GiB = a.UsableCapacity_GiB + b.UsableCapacity_GiB,
				DriveCountSummary = a.DriveCountSummary + b.DriveCountSummary
			};
		}
	}
}
