/*
 * Defines spare-drive policy levels and an interface that reports the spares required for a
 * settable drive count.
 */
using System.ComponentModel;

namespace GaldaLor.Synergy.CommonMath.Spares
{
    public enum SparesLevel
    {
        [Description("Minimum spares")]
        Minimum,

        [Description("Balanced spares")]
        Balanced,

        [Description("Maximum spares")]
        Maximum,

        // Other names callers use for the same levels.
        Low = Minimum, AVL = Balanced
    }

    public interface ICalculateSpareDriveRequirements
    {
        /// <summary>
        /// Only a getter is declared, so callers can read this value but not set it.
        /// </summary>
        int QualifyingSparesRequired { get; }
        int DriveCount { get; set; }
    }
}
