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
        Large64Bit,
        // Other names callers use for the same two types.
        Standard = Standard32Bit, ThirtyTwoBit = Standard32Bit, AGGRTYPE__32BIT_V2_NUKED_AGGR = Standard32Bit, Raid4Classic = Standard32Bit,
        AGGRTYPE__64BIT = Large64Bit, Raid4 = Large64Bit, B32 = Standard32Bit, B64 = Large64Bit, AGGREGATE_64BIT = Large64Bit,
        BIT32 = Standard32Bit, BIT64 = Large64Bit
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
        LUN,
        /// <summary>More than one drive type together.</summary>
        Multiple,
        // Other names callers use for the same types.
        SAS = FC_SAS, FC_SAS_HDD = FC_SAS, Fcsas = FC_SAS, SATA_HDD = SATA, Sata = SATA, Ssd = SSD, GALDALOR_X306A_RSE1272 = SATA,
        FC = FC_SAS, SAS_FC = FC_SAS, FcHDD = FC_SAS, SataHDD = SATA, NearLineSAS_SATA = SATA, FcAl = FC_SAS, FcAlDcm = SATA
    }

    /// <summary>
    /// Sets whether parity drives count toward an aggregate's size limit.
    /// </summary>
    public enum AggregateLimitType
    {
        [Description("Calculates aggregate size limits according to data drives.")]
        ByDataDrives,
        [Description("Calculates aggregate size limits according to data drives AND parity drives.")]
        ByDataAndParityDrives,
        PerAggregate = ByDataDrives
    }
}
