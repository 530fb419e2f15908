/*
 * Stub implementing IPersistScenarios in which both methods return null without doing anything.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;
    
	public abstract class IPersistScenariosContract : IPersistScenarios {
		
		public ModelAndSaver LoadScenario(Guid identifier) { return null; }
		public ModelAndSaver CreateBlankScenario() { return null; }
	}
}
