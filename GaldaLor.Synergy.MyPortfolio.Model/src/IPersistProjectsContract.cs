/*
 * Stub implementing IPersistProjects with empty bodies; Projects returns null and the other
 * members do nothing.
 */
namespace GaldaLor.Synergy.MyPortfolio.Model {
	using System.Collections.Generic;
    
	internal abstract class IPersistProjectsContract : IPersistProjects {
		
		public void Add(Project project) {}
		public void Remove(Project project) {}
		public ICollection<Project> Projects { get { return null; } }
		public void PersistAll() {}
	}
}
