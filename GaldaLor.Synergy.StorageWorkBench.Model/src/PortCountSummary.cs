/*
 * Holds, for one port type, how many ports are present and how many are required. Nothing in this
 * class compares the two counts or keeps them in range.
 */
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.StorageWorkBench.Model
{
    public class PortCountSummary
    {
        /// <summary>
        /// Gets or sets the type of port.
        /// </summary>
        public PortType PortType { get; set; }

        /// <summary>
        /// Gets or sets the number of ports of the specified type.
        /// </summary>
        public int NumberofPort { get; set; }

        /// <summary>
        /// Gets or sets the required port count
        /// </summary>
        public int RequiredSuchPort { get; set; }


    }
}
