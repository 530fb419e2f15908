/*
 * Holds the estimated random read IOPS from disk that sizing reports for one candidate.
 */
using System;

namespace GaldaLor.Synergy.QuickPlatformSelector.ViewModel
{
    public class RoughPerformanceInformation
    {
        public Decimal RoughlyEstimatedRandomReadsFromDisk_IOPS { get; set; }
    }
}
