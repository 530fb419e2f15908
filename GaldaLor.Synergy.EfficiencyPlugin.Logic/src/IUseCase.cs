/*
 * Workload definition with a nominal size, provisioning options, a name and type, and a source of
 * atomic workloads for each year.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.Collections.Generic;
	using System.ComponentModel;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface IUseCase : INotifyPropertyChanged
	{
		decimal NominalSize_TiB { get; }

		UseCaseProvisioningOptions WorkloadProvisioningOptions { get; set; }

		string Name { get; set; }
		string Type { get; set; }

		/// <summary>
		/// Yields the atomic workloads for the given number of years after purchase.
		/// </summary>
		IEnumerable<IAtomicWorkload> YieldAtomicWorkloadsForYear(int yearsSincePurchase);
		string DataOntapVersion { get; set; }
	}
}
