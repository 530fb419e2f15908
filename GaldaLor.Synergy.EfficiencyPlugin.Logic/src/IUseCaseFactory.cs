/*
 * Builds use cases, either unnamed or under a given name.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	public interface IUseCaseFactory
	{
		string Name { get; }
		IUseCase MakeUseCase();
		IUseCase MakeUseCase(string name);
	}
}
