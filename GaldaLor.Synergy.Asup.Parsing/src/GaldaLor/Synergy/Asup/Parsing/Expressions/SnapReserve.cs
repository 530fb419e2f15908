/*
 * Patterns for the SNAP-RESERVE, SNAP-RESERVE-A, SNAP-SCHED and SNAP-SCHED-A sections.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SnapReserve
    {
        /// <summary>
        /// "Volume vol1: current snapshot reserve is 20% or 2097152 k-bytes." gives vol1 and 20.
        /// </summary>
        public static readonly Regex LookForVolumeDetails = new Regex(@"^\s*Volume\s+(?<vol>\S+):\s+current\s+snapshot\s+reserve\s+is\s+(?<snapreserve>\d+)%");
    }

    public static class SnapReserveA
    {
        /// <summary>
        /// "Aggregate aggr1: current snapshot reserve is 5% or 10485760 k-bytes." gives aggr1 and 5.
        /// </summary>
        public static readonly Regex LookForAggregateDetails = new Regex(@"^\s*Aggregate\s+(?<aggr>\S+):\s+current\s+snapshot\s+reserve\s+is\s+(?<snapreserve>\d+)%");
    }

    public static class SnapSched
    {
        /// <summary>
        /// "Volume vol1: 0 2 6@8,12,16,20" or "Aggregate aggr1: 0 1 4@9,14,19".
        /// </summary>
        public static readonly Regex LookForVolumeOrAggregateDetails = new Regex(@"^\s*(?<type>Volume|Aggregate)\s+(?<name>[^:\s]+):\s+(?<snapsched>.+)$");
    }
}
