/*
 * Contract for keeping a collection of projects and writing it all out.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;

	public interface IPersistProjects {
		void Add(Project project);
		void Remove(Project project);
		ICollection<Project> Projects { get; }
		void PersistAll();
	}
}
