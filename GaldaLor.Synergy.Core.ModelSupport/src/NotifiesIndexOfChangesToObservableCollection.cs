using System;
using System.Collections;
using System.Collections.Specialized;
using System.ComponentModel;

namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// This is an aspect, but wants to call and be called back by other objects, so we
	/// aren't going all ceremonial, for the moment.  Applicable as a component to an aspect
	/// that probably would want INotifyCollectionChanged added.
	/// 
	/// You send this the object for which you want notification and an IMaintainIndex instance it knows only
	/// how to call its indexes.
	/// </summary>
	[Serializable]
	public class NotifiesIndexOfChangesToObservableCollection {
		#region Private properties
		[NonSerialized] private IMaintainIndex index;
		#endregion
		
		#region Constructor
		public NotifiesIndexOfChangesToObservableCollection (INotifyCollectionChanged collection, IMaintainIndex index) {
			collection.CollectionChanged += new NotifyCollectionChangedEventHandler (Collection_CollectionChanged);
			this.index = index;
			AddNewItems ((IEnumerable)collection);
		}
		#endregion
		
		#region events
		[field: NonSerialized]
		public event EventHandler<IndexedCollectionChangedEventArgs> IndexedCollectionChanged;
		
		protected void OnIndexedCollectionChanged (object sender, EventArgs eventArgs) {
			if (IndexedCollectionChanged != null) {
				IndexedCollectionChanged (this, new IndexedCollectionChangedEventArgs (sender, eventArgs));
			}
		}
		#endregion
		
		#region Internal handling of destination events
		private void Collection_CollectionChanged (object sender, NotifyCollectionChangedEventArgs e) {
			if (index == null) { return; }
			OnIndexedCollectionChanged (sender, e);
			switch (e.Action) {
				case NotifyCollectionChangedAction.Add: { AddNewItems (e); break; }
				case NotifyCollectionChangedAction.Remove: { RemoveOldItems (e); break; }
				case NotifyCollectionChangedAction.Move: { break; }
				case NotifyCollectionChangedAction.Replace: { RemoveOldItems (e); AddNewItems (e); break; }
				case NotifyCollectionChangedAction.Reset: { throw new NotImplementedException(); }
			}
		}
		#endregion
		
		#region Internal utility
		private void AddNewItems (NotifyCollectionChangedEventArgs args) { AddNewItems ((IEnumerable)args.NewItems); }
		
		private void AddNewItems (IEnumerable sequence) {
			foreach (object item in sequence) { AddNewItem(item); }
		}
		
		private void AddNewItem (object item) {
			StartWatching (item);
			index.Add (item);
		}
		
		private void RemoveOldItems (NotifyCollectionChangedEventArgs args) {
			foreach (object item in args.OldItems) {
				index.Remove(item);
				StopWatching (item);
			}
		}

		private void StartWatching (object item) { if (item is INotifyPropertyChanged) { ((INotifyPropertyChanged)item).PropertyChanged += new PropertyChangedEventHandler (Item_OnPropertyChanged); } }
		private void StopWatching (object item) { if (item is INotifyPropertyChanged) { ((INotifyPropertyChanged)item).PropertyChanged -= new PropertyChangedEventHandler (Item_OnPropertyChanged); } }
		
		private void Item_OnPropertyChanged (object sender, PropertyChangedEventArgs args) {
			OnIndexedCollectionChanged (sender, args);
			index.Reconsider(sender);
		}
		#endregion
	}
}
