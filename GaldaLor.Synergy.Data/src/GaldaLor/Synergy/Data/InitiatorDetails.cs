/*
 * What a card's type text says about its shelf-facing initiator ports: the connection type and how
 * many ports (see ExtendsSysConfigCardRow.GetInitiatorDetails).
 */
namespace GaldaLor.Synergy.Data
{
	public class InitiatorDetails
	{
		public ShelfConnectionType ShelfConnectionType { get; set; }

		public int PortCount { get; set; }
	}
}
