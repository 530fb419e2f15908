/*
 * Contract to load a scenario by Guid or create a blank one.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;

	public interface IPersistScenarios {
		ModelAndSaver LoadScenario(Guid identifier);
		ModelAndSaver CreateBlankScenario();
	}
}
