/*
 * Read-only view over another notifiable collection: reads pass through to it, its
 * CollectionChanged events are re-raised with this view as sender, and Add, Remove and Clear
 * always throw NotSupportedException.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    [Serializable]
    public class ReadOnlyNotifiableCollection<T> : INotifiableCollection<T>
    {
        public ReadOnlyNotifiableCollection(INotifiableCollection<T> collection)
        {
            this.collection = collection;
            // The subscription stores a reference to this view in the wrapped collection, so the
            // view lives as long as the collection does and keeps relaying its events; a null
            // collection throws here.
            this.collection.CollectionChanged += Index_CollectionChanged;
        }

        [NonSerialized]
        private INotifiableCollection<T> collection;

        public int Count
        {
            get { return collection.Count; }
        }

        [field: NonSerialized]
        public event NotifyCollectionChangedEventHandler CollectionChanged;

        public IEnumerator<T> GetEnumerator()
        {
            return collection.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return collection.GetEnumerator();
        }

        private void Index_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            // The original event arguments are passed on unchanged; only the sender differs.
            if (CollectionChanged != null)
                CollectionChanged(this, e);
        }

        public void Add(T item)
        {
            throw new NotSupportedException();
        }

        public void Clear()
        {
            throw new NotSupportedException();
        }

        public bool Contains(T item)
        {
            return collection.Contains(item);
        }

        public void CopyTo(T[] array, int arrayIndex)
        {
            collection.CopyTo(array, arrayIndex);
        }

        public bool IsReadOnly
        {
            get { return true; }
        }

        public bool Remove(T item)
        {
            throw new NotSupportedException();
        }
    }
}
