/*
 * Contract for anything that saves data keyed by a Guid identifier.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System;

	public interface IControlSaving {
	    void Save(Guid identifier);
	}
}
