/*
 * What a volume row says about its contents.
 */
using System.Linq;

namespace GaldaLor.Synergy.Model.Portability
{
    public static class ExtendsVolumeRow
    {
        /// <summary>
        /// Whether a LUN lies in the volume (a LUN in one of its qtrees too: the parser gives every
        /// LUN its volume).
        /// </summary>
        public static bool ContainsLUNs(this PortableModel.VolumeRow volume)
        {
            return volume.GetLunRows().Any();
        }
    }
}
