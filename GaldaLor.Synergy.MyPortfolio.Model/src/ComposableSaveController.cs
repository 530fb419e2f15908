/*
 * Adapts any Action<Guid> into an IControlSaving, so Save simply forwards the identifier to the
 * delegate given at construction.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;

	public class ComposableSaveController : IControlSaving {
        private readonly Action<Guid> saveAction;

	    public ComposableSaveController(Action<Guid> saveAction) {
            this.saveAction = saveAction;
        }

        public void Save(Guid identifier) {
            saveAction.Invoke(identifier);
        }
	}
}
