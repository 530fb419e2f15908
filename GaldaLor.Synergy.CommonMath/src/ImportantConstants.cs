/*
 * The static constructor sets the per-disk reservation (20.5 MiB) and WAFL overhead (10%) once, on
 * first use; DataDisksRequired reads both.
 */
using GaldaLor.Synergy.CommonMath.Units;

namespace GaldaLor.Synergy.CommonMath
{
  public static class ImportantConstants
  {
    public static MiB PerDiskOperatingSystemReservation { get; private set; }
    public static Proportion WaflOverhead { get; private set; }

    static ImportantConstants()
    {
      PerDiskOperatingSystemReservation = (MiB)20.5m;
      WaflOverhead = (Proportion)(0.10m);
    }
  }
}
