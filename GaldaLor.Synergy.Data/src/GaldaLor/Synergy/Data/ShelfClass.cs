/*
 * Kinds of shelf a system can be offered with. The shelf models are named by the start of their
 * shelf names (DS14-MK4-FC is a DS14); None means no external shelf, Any any shelf, Fc any Fibre
 * Channel shelf. NotSpecified (a request for no particular shelf, in 020) is None.
 */
namespace GaldaLor.Synergy.Data
{
	public enum ShelfClass
	{
		None,
		NotSpecified = None,
		Undetermined,
		Any,
		Fc,
		DS14,
		DS4243,
		DS2246,
		DS224Q,
		DSA,
	}
}
