/*
 * Derives facts about an ONTAP release from its row: a parsed OntapVersion, the aggregate types it
 * supports, and an older character-based test of whether limits count data drives only.
 */
using static GaldaLor.Synergy.Data.DM;
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.CommonMath
{
    public static class ExtendsOperatingSystemReleaseRow
    {
        public static OntapVersion GetParsedOntapVersion(this OperatingSystemReleaseRow release)
        {
            // Relies on OntapVersion's implicit conversion from a row. That conversion parses
            // Version and throws ArgumentException if it does not start with a digit.
            return release;
        }

        public static IEnumerable<AggregateType> GetSupportedAggregateTypes(this OperatingSystemReleaseRow release)
        {
            // Checks only the first character. "8.0.2" yields Large64Bit then Standard32Bit, while
            // "7.3" and "10.0" yield Standard32Bit alone. The sequence is lazy, so Version is read
            // only when it is enumerated.
            if (release.Version.StartsWith("8"))
            {
                yield return AggregateType.Large64Bit;
            }

            yield return AggregateType.Standard32Bit;
        }

        /// <summary>
        /// Determines if the ONTAP version enforces limits on aggregates by the number of data disks(as opposed to by the
        /// number of total disks). Use for versions before 8.1. The version string is assumed to conform to the regexp of
        /// \d+\.\d+(\.\d+(\.\d+)*)?
        /// </summary>
        /// <param name="release">The OS Release row that represents ONTAP <see cref="OperatingSystemReleaseRow" />.</param>
        /// <returns>true if limits are enforced by the number of data disks instead of all disks, false otherwise</returns>
        [Obsolete("Use GetAggregateLimitType extension method on the OntapVersion")]
        public static bool EnforcesAggregateLimitsByDataDiskPreWaflYield(this OperatingSystemReleaseRow release)
        {
            // Reads single characters. "6.x" gives false and "8.x" gives true; for "7.x" the third
            // character decides, so "7.2.5" gives false and "7.3.1" gives true. A first character
            // other than 6, 7 or 8, as in "10.0", throws ArgumentOutOfRangeException, and an empty
            // Version throws IndexOutOfRangeException.
            switch (release.Version[0])
            {
                case '6':
                    return false;
                case '7':
                    if (release.Version.Length < 2 || release.Version[1] != '.')
                    {
                        return false;
                    }

                    switch (release.Version[2])
                    {
                        case '0': // 7,0 does not apply limits at all
                            return false;
                        case '1': // 7,1 does not apply limits at all
                            return false;
                        case '2': // 7.2 enforces limits by data + parity drives
                            return false;
                        default:
                            return true;
                    }
                case '8':
                    return true;
            }

            throw new ArgumentOutOfRangeException("release.Version");
        }
    }
}
