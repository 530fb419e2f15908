/*
 * Shelf, drive, stack and port counts for one configuration; PortsConsumed maps each connection
 * type to the ports its external stacks use.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Data;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
  public class ShelfAndPortCountSummary
  {
		public int InternalShelfCount { get; set; }
		public int InternalDiskCount { get; set; }

    public int ExternalDiskCount { get; set; }
    public int ExternalShelfCount { get; set; }
		public int ExternalStackCount { get; set; }

    public Dictionary<ShelfConnectionType, int> PortsConsumed { get; set; }
  }
}
