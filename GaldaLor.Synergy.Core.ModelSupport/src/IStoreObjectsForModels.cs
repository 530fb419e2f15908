using System.Collections.Generic;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// This minimal interface must be achieved with any data (domain object) storage system that wants to act as an
	/// underlying datastore for a Model.  Note that the Model will not let the objects create and destroy themselves.
	/// </summary>
	public interface IStoreObjectsForModels : IEnumerable<object> {
		object GetById (string identifier);
		void Add (object domainObject);
		void Remove (object domainObject);
		void PersistAll ();
	}

	public interface IssuesMementos {
		object IssueMemento ();
		void RevertFrom (object memento);
	}
}
