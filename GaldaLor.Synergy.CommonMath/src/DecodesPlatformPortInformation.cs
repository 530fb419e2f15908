/*
 * The onboard (motherboard) ports of a platform as the catalogue's platform row gives them: its
 * Ethernet, FC and SAS port counts, each port named by a letter (a, b, ...) as the system names its
 * onboard ports. The catalogue records no management port, so none is listed.
 */
using System.Collections.Generic;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
    [System.Flags]
    public enum PortType
    {
        Ethernet = 1,
        FibreChannel = 2,
        SAS = 4,
        /// <summary>The motherboard's management Ethernet port (e0M).</summary>
        TypeVijayPorts = 8
    }

    public class PortInformation
    {
        public PortInformation(string identifier, PortType type)
        {
            Identifier = identifier;
            Type = type;
        }

        public string Identifier { get; }

        public PortType Type { get; }
    }

    public static class DecodesPlatformPortInformation
    {
        public static IEnumerable<PortInformation> GetMotherboardPortInformation(PlatformModelRow platform)
        {
            var ports = new List<PortInformation>();
            Add(ports, platform.IsNull("EthernetPortCount") ? 0 : platform.EthernetPortCount, PortType.Ethernet);
            Add(ports, platform.IsFCPortCountNull() ? 0 : platform.FCPortCount, PortType.FibreChannel);
            Add(ports, platform.IsSASPortCountNull() ? 0 : platform.SASPortCount, PortType.SAS);
            return ports;
        }

        private static void Add(List<PortInformation> ports, int count, PortType type)
        {
            for (int i = 0; i < count; i++) ports.Add(new PortInformation(((char)('a' + i)).ToString(), type));
        }
    }
}
