/*
 * How a shelf is cabled to its controller: Fibre Channel loops or SAS stacks.
 */
namespace GaldaLor.Synergy.Data
{
	public enum ShelfConnectionType
	{
		FC,
		SAS,
	}
}
