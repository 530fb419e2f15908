/*
 * Plain record of one volume's measurements and flags. It holds sizes, usage, savings and LUN
 * figures in KB as doubles, separate counts of mapped, FCP and iSCSI LUNs, and boolean markers for
 * snapshot, mirroring, dedupe, thin and clone features. It has no logic, and every value stays at
 * its default until a caller sets it.
 */
using System;

namespace GaldaLor.Synergy.SEA.Model
{
    public class Volume
    {
        public string Name { get; set; }
        public double SizeInKB { get; set; }
        public string Application { get; set; }
        public int NumberOfMappedLuns { get; set; }
        public int NumberOfFCPLuns { get; set; }
        public int NumberOfiSCSILuns { get; set; }
        public double SizeOfiSCSILunsInKB { get; set; }
        public double SizeOfFCPLunsInKB { get; set; }
        public bool IsSnapVault { get; set; }
        public bool IsSnapMirror { get; set; }
        public bool IsSMVI { get; set; }
        public bool IsSMO { get; set; }
        public bool IsSME { get; set; }
        public bool IsSMSQL { get; set; }
        public bool IsSnapLock { get; set; }
        public bool IsFlexCache { get; set; }
        public double UsedInKB { get; set; }
        public double UsedBySnapshotInKB { get; set; }
        public double DataUsedInKB { get; set; }
        public double AvailableInKB { get; set; }
        public double SavedInKB { get; set; }
        public double LunReservedInKB { get; set; }
        public double SavedPct { get; set; }
        public bool IsDeduped { get; set; }
        public bool IsThin { get; set; }
        public bool IsClone { get; set; }
        /// <summary>
        /// Holds a plain string, not a reference to an Aggregate object.
        /// </summary>
        public string Aggregate { get; set; }

        public double CloneUsedInKB { get; set; }
        public double CloneAllocatedInKB { get; set; }
        public double SnapUsedInKB { get; set; }
        public int NumberOfSnaps { get; set; }
        /// <summary>
        /// Unlike the other counts, this one is a 64-bit integer.
        /// </summary>
        public Int64 SnapDays { get; set; }
        public string ThinType { get; set; }
        public string Type { get; set; }
        public bool IsLunThin { get; set; }
        public double LunFullSizeInKB { get; set; }

        public double ProvisionedSizeInKB { get; set; }


    }
}
