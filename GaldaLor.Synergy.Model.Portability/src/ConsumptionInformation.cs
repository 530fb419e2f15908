/*
 * Space figures of one volume or aggregate as an ASUP reports them (KB), kept in the
 * VolumeConsumptionInformation and AggregateConsumptionInformation columns.
 */
using System;

namespace GaldaLor.Synergy.Model.Portability
{
    [Serializable]
    public class ConsumptionInformation
    {
        public long TotalSizeIncludingSnapshotReserve { get; set; }
        public long TotalAvailableIncludingSnapshotReserve { get; set; }
        public long AvailableForAdditionalData { get; set; }
        public long SizeOfSnapshotReserve { get; set; }
        public long UsedByData { get; set; }
        public long UsedBySnapshots { get; set; }
        public long UsedIncludingMetadataToMaintainFlexibleVolume { get; set; }
        public long Allocated { get; set; }
        public long LunReserved { get; set; }
        public bool Deduped { get; set; }
        public long Saved { get; set; }
        public long SavedPct { get; set; }
        public string ClonesName { get; set; }
    }
}
