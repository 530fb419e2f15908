/*
 * Plain record of one aggregate: name, type, RAID-DP flag, and size, used and available figures as
 * doubles.
 */
using System;

namespace GaldaLor.Synergy.SEA.Model
{
    public class Aggregate
    {
        public string Name { get; set; }
        public double SizeInKB { get; set; }
        public double UsedInKB { get; set; }
        public double AvailableInKB { get; set; }
        public string Type { get; set; }
        public bool IsRaidDP { get; set; }
    }
}
