using System.Collections.Specialized;
using System.Collections.Generic;
using System.Collections;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// A very simple and usable common interface for pan-application variables.
	/// </summary>
	public interface IModel : INotifyCollectionChanged, IEnumerable<object> {
		IEnumerable<T> GetAllOf<T> ();
		T GetById<T> (string identifier);
		void Add (object domainObject);
		void Remove (object domainObject);
	}
}
