/*
 * Pairs a per-drive capacity summary with drive counts. Only the three-argument constructor
 * creates the count summary, and both setters are private, so after the one-argument constructor
 * DriveCountSummary stays null.
 */
using System.Diagnostics.CodeAnalysis;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class DriveInformation
    {
        public DriveInformation(DriveSummary vitals)
        {
            this.DriveCapacitySummary = vitals;
        }

        public DriveInformation(DriveSummary driveSummary, int dataCount, int parityCount) : this(driveSummary)
        {
            this.DriveCountSummary = new DriveCountSummary(dataCount, parityCount);
        }

        public DriveSummary DriveCapacitySummary { get; private set; }

        public DriveCountSummary DriveCountSummary { get; private set; }
    }
}
