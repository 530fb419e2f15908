using System.Collections.Generic;
using System.Runtime.Serialization.Formatters.Binary;
using System.IO;
using System.Collections;
using GaldaLor.Synergy.Core.Interfaces;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// A simple implementation that can be used as backing store behind a SimpleModel.
	/// It is not thread-safe and will only meet basic needs.
	/// </summary>
	public class SimpleStorageForModels : IStoreObjectsForModels, IssuesMementos {
		#region private private properties and private backing storage
		
		private class Memento {
			private readonly byte[] persistedState;
			
			protected internal Memento (byte[] persistedState) {
				this.persistedState = persistedState;
			}
		
			protected internal byte[] PersistedState { get { return persistedState; } }
		}	
		
		protected Dictionary<string, object> BackingStorage { get; set; }
		#endregion
		
		#region Constructors
		
		public SimpleStorageForModels () {
			// Raw Dictionary, which we have to simulate idempotence in a couple methods.
			BackingStorage = new Dictionary<string, object>(); }
		
		#endregion
		
		#region IStoreObjectsForModels implementation

		public object GetById (string identifier)
		{	
			return BackingStorage[identifier];
		}

		public void Add (object domainObject)
		{	
			IHaveGloballyUniqueIdentifier targetable = (IHaveGloballyUniqueIdentifier) domainObject;
			BackingStorage[targetable.Identifier.ToString()] = domainObject;
			// Where I would want this method to act in idempotent fashion, I must resort to
			// more procedural assignment, not relying on the definition of the Add method.
		}
		
		public void Remove (object domainObject)
		{	
			IHaveGloballyUniqueIdentifier targetable = (IHaveGloballyUniqueIdentifier) domainObject;
			BackingStorage.Remove (targetable.Identifier.ToString());
		}
		
		public void PersistAll () {
			((IssuesMementos)this).IssueMemento();
		}

		public IEnumerator<object> GetEnumerator ()
		{
			return BackingStorage.Values.GetEnumerator();
		}

		IEnumerator IEnumerable.GetEnumerator ()
		{
			return GetEnumerator();
		}
		#endregion
		
		#region Public interface, for serialization and deserialization
		
		public byte[] SerializeBackingStorage () {
			
			BinaryFormatter formatter = new BinaryFormatter();
			using (MemoryStream streamToCaptureContents = new MemoryStream()) {
				
				formatter.Serialize (streamToCaptureContents, BackingStorage);
				return streamToCaptureContents.ToArray();
			}
		}
		
		public void DeserializeBackingStorage (byte[] serializedState) {
		
			BinaryFormatter formatter = new BinaryFormatter();
			using (MemoryStream streamFromWhichToReadContents = new MemoryStream (serializedState)) {
				BackingStorage = (Dictionary<string, object>) formatter.Deserialize (streamFromWhichToReadContents);
			}
		}
		#endregion
		
		#region Implementation of IssuesMementos interface
		
		object GaldaLor.Synergy.Core.ModelSupport.IssuesMementos.IssueMemento ()
		{
			return new Memento (SerializeBackingStorage());
		}

		void GaldaLor.Synergy.Core.ModelSupport.IssuesMementos.RevertFrom (object memento)
		{
			DeserializeBackingStorage (((Memento)memento).PersistedState);
		}
		#endregion
	}
}
