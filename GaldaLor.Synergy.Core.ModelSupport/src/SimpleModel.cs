using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// A simple implementation of IModel that is a quick way of gaining the capabilities of an
	/// IModel without having to implement all it takes to do so yourself. 
	/// 
	/// WARNING:  It is not thread-safe!
	/// </summary>
	public class SimpleModel : IModel {
		#region Private properties
		// Used to implement idempotence.
		private object objectBeingAdded, objectBeingRemoved;
		#endregion
		
		#region Private properties that help SimpleModel implement its encapsulated storage
		/// <summary>
		/// This gets initialized in the constructor and then should never be changed.
		/// </summary>
		/// <value>An instance of a class (probably SimpleStorageForModels) implementing IStoreObjectsForModels.</value>
		protected IStoreObjectsForModels Storage { get; private set; }
		#endregion
		
		#region Constructors
		public SimpleModel (IStoreObjectsForModels storage) { this.Storage = storage; }
		#endregion
		
		#region IModel implementation
		public event NotifyCollectionChangedEventHandler CollectionChanged;
		
		public IEnumerable<T> GetAllOf<T> () { return Storage.OfType<T>(); }
		
		public T GetById<T> (string identifier) { return (T) Storage.GetById (identifier); }
		
		public virtual void Add (object domainObject) {
			if (domainObject == objectBeingAdded) { return; }
			objectBeingAdded = domainObject;
			try {
			
			if (domainObject is BelongsToModel) { SetModelPropertyOnMember ((BelongsToModel)domainObject); }
			Storage.Add(domainObject);
			OnCollectionChanged (NotifyCollectionChangedAction.Add, domainObject);
			
			} finally { objectBeingAdded = null; }
		}
		
		private void SetModelPropertyOnMember (BelongsToModel member) { if (member.Model == null) { member.Model = this; } }
		
		public virtual void Remove (object domainObject) {
			if (domainObject == objectBeingRemoved) { return; }
			objectBeingRemoved = domainObject;
			try {
			
			Storage.Remove (domainObject);
 			if (domainObject is BelongsToModel && ((BelongsToModel)domainObject).Model != null) { ((BelongsToModel)domainObject).Model = null; }
			OnCollectionChanged (NotifyCollectionChangedAction.Remove, domainObject);
			
			} finally { objectBeingRemoved = null; }
		}
		
		protected void OnCollectionChanged (NotifyCollectionChangedAction action, object domainObject) {
			if (CollectionChanged != null) {
				CollectionChanged (this, new NotifyCollectionChangedEventArgs (action, domainObject));
			}
		}
		
		public IEnumerator<object> GetEnumerator () { return Storage.GetEnumerator(); }
		
		IEnumerator IEnumerable.GetEnumerator () { return GetEnumerator(); }
		#endregion
	}
}
