/*
 * Smallest unit of sizing: one named, typed workload in a given year after purchase, with its data
 * size in GiB and its owning use case.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System.ComponentModel;
	using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;

	public interface IAtomicWorkload : INotifyPropertyChanged
	{
		string Name { get; }
		string Type { get; }
		IUseCase UseCase { get; }
		int YearsSincePurchase { get; }
		decimal DataSize_GiB { get; }
	}
}
