/*
 * Pairs a ScenarioModel with the IControlSaving that writes it; both are set only in the
 * constructor.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model { 
	using GaldaLor.Synergy.Model.Things;

	public class ModelAndSaver {
		public ModelAndSaver(ScenarioModel model, IControlSaving saver) { Model=model; Saver=saver; }
		public ScenarioModel Model { get; private set; }
		public IControlSaving Saver { get; private set; }
	}
}
