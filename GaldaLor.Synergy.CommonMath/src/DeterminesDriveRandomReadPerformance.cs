/*
 * Estimates random reads per drive from its rotational speed. Both public overloads cast the speed
 * to int, truncating any fraction, and look it up in one table.
 */
namespace GaldaLor.Synergy.CommonMath
{
  using static GaldaLor.Synergy.Data.DM;

	public static class DeterminesDriveRandomReadPerformance
  {
    public static decimal GetRoughlyEstimatedRandomReadsAt20ms(this DriveSummary driveSummary)
    {
      return GetRoughlyEstimatedRandomReadsAt20ms((int)driveSummary.RotationalSpeed_kRPM);
    }
    public static decimal GetRoughlyEstimatedRandomReadsAt20ms(this DriveRow driveRow)
    {
      return GetRoughlyEstimatedRandomReadsAt20ms((int)driveRow.DriveSpeed);
    }
    /// <summary>
    /// Speeds of 15, 10 and 50 map to 190, 100 and 7000; any other speed gets 40.
    /// </summary>
    private static decimal GetRoughlyEstimatedRandomReadsAt20ms(int rotationSpeedInKiloRPM)
    {
      switch (rotationSpeedInKiloRPM)
      {
        case 15:
          return 190;
        case 10:
          return 100;
        case 50:
          return 7000;
        default:
          return 40;
      }
    }
  }
}
