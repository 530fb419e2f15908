/*
 * Roles a site can play in sizing: production, backup, and a recovery site for each, each with a
 * localized display name.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public enum SiteBasis
	{
		[GaldaLorDisplayName("DisplayName_SiteBasis_Production")]
		Production,
		[GaldaLorDisplayName("DisplayName_SiteBasis_Backup")]
		Backup,
		[GaldaLorDisplayName("DisplayName_SiteBasis_PrimaryRecoverySite")]
		ProductionRecovery,
		[GaldaLorDisplayName("DisplayName_SiteBasis_BackupRecoverySite")]
		BackupRecovery
	}
}
