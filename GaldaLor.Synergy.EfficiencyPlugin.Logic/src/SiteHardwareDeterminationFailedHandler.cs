/*
 * Handler signature for events raised when site hardware cannot be determined.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public delegate void SiteHardwareDeterminationFailedHandler(object sender, SiteHardwareDeterminationFailedEventArgs e);
}
