/*
 * Defines the choices for aggregate format, drive kind and how aggregate size limits are counted;
 * each value has a Description attribute holding its display text.
 */
using System.ComponentModel;

namespace GaldaLor.Synergy.CommonMath
{
    public enum AggregateType
    {
        [Description("32-bit")]
        Standard32Bit,
        [Description("64-bit")]
        Large64Bit
    }

    public enum DriveType
    {
        [Description("FC/SAS")]
        FC_SAS,
        [Description("SATA")]
        SATA,
        [Description("SSD")]
        SSD,
        [Description("LUN")]
        LUN
    }

    /// <summary>
    /// Sets whether parity drives count toward an aggregate's size limit.
    /// </summary>
    public enum AggregateLimitType
    {
        [Description("Calculates aggregate size limits according to data drives.")]
        ByDataDrives,
        [Description("Calculates aggregate size limits according to data drives AND parity drives.")]
        ByDataAndParityDrives
    }
}
