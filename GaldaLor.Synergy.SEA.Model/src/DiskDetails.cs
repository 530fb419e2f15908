using System;

namespace GaldaLor.Synergy.SEA.Model
{
    /// <summary>
    /// Disk info for a tier instance
    /// </summary>
    public class DiskDetails
    {
        /// <summary>
        /// Type of disks in the tier.
        /// </summary>
        public string Type { get; set; }

        /// <summary>
        /// Number of data disks.
        /// </summary>
        public int Data { get; set; }

        /// <summary>
        /// Number of spare disks.
        /// </summary>
        public int Spare { get; set; }

        /// <summary>
        /// Number of parity disks.
        /// </summary>
        public int Parity { get; set; }

        /// <summary>
        /// Estimated size of disks derived by taking raw size of a disk of this type and subtracting overhead.
        /// </summary>
        public double RightSize { get; set; }

        /// <summary>
        /// Raw size of dik type
        /// </summary>
        public int Raw { get; set; }

        /// <summary>
        /// Number of spare disks recommended per best pactices.
        /// </summary>
        public int SpareBestPractice { get; set; }
    }
}
