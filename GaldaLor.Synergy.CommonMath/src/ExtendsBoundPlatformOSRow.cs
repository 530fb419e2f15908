/*
 * Reads a platform-and-release row's maximum aggregate size for a 32-bit or 64-bit aggregate. The
 * stored number is wrapped as TiB without any conversion.
 */
using GaldaLor.Synergy.CommonMath.Units;
using static GaldaLor.Synergy.Data.DM;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath
{
    public static class ExtendsBoundPlatformOSRow
    {

        public static TiB GetAggregateSizeLimitByType(this BoundPlatformOSRow boundPlatform, AggregateType aggregateType)
        {
            switch (aggregateType)
            {
                case AggregateType.Standard32Bit:
                    return (TiB)boundPlatform.MaxAggrSize32bit_TB;

                case AggregateType.Large64Bit:
                    // A 64-bit aggregate is accepted only when GetSupportedAggregateTypes lists
                    // it, which requires the release's Version text to start with "8". So "8.1"
                    // passes, while "7.3.2" throws ArgumentOutOfRangeException naming the version.
                    if (!boundPlatform.OperatingSystemReleaseRow.GetSupportedAggregateTypes().Contains(aggregateType))
                    {
                        string message = string.Format("64-bit aggregates not supported on {0}", boundPlatform.OperatingSystemReleaseRow.Version);
                        throw new System.ArgumentOutOfRangeException("aggregateType", message);
                    }

                    return (TiB)boundPlatform.MaxAggrSize64bit_TB;

                default:
                    throw new System.ArgumentOutOfRangeException("aggregateType", "unknown aggregate type");
            }
        }
    }
}
