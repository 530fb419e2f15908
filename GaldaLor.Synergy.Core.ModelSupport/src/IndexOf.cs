/*
 * Keeps the set of items that satisfy a predicate and raises CollectionChanged for every addition,
 * removal or reset. Items enter only through Add or Reconsider, and only when the predicate
 * returns true. Reconsider re-runs the predicate for one item and admits or drops it, while
 * ReconsiderAll only drops stored items that no longer match. The explicit IMaintainIndex members
 * let an untyped owner such as MaintainsSelfRegisteredIndexes feed it arbitrary objects, and those
 * members ignore objects that are not T.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport.Properties;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    [Serializable]
    public class IndexOf<T> : INotifiableCollection<T>, IMaintainIndex
    {
        /// <summary>
        /// A HashSet keeps each item once and has no order, so enumeration order is unspecified and
        /// adding an item already present changes nothing.
        /// </summary>
        private readonly HashSet<T> contents;
        private readonly Predicate<T> matches;

        public IndexOf(Predicate<T> criterion)
        {
            contents = new HashSet<T>();
            matches = criterion;
        }

        public int Count
        {
            get { return contents.Count; }
        }

        public bool Matches(T item)
        {
            return matches(item);
        }

        public virtual void Add(T item)
        {
            // Duplicates and non-matching items are ignored silently and raise no event.
            if (Contains(item) || !matches(item)) return;

            AddNonPresentMatchingItem(item);
        }

        public virtual bool Remove(T item)
        {
            if (Contains(item))
            {
                RemovePresentItem(item);
                return true;
            }

            return false;
        }

        private void AddNonPresentMatchingItem(T item)
        {
            contents.Add(item);
            OnCollectionChanged(NotifyCollectionChangedAction.Add, item);
        }

        private void RemovePresentItem(T item)
        {
            contents.Remove(item);
            OnCollectionChanged(NotifyCollectionChangedAction.Remove, item);
        }

        public void Reconsider(T item)
        {
            if (Contains(item))
            {
                if (!Matches(item))
                    RemovePresentItem(item);
            }
            else
            {
                if (Matches(item))
                    AddNonPresentMatchingItem(item);
            }
        }

        public void ReconsiderAll()
        {
            // The non-matching items are copied to a list first because removing from the HashSet
            // while enumerating it would throw; items outside the index are never added here.
            var corpses = this.Where(item => !matches(item)).ToList();
            corpses.ForEach(corpse => Remove(corpse));
        }

        public IEnumerator<T> GetEnumerator()
        {
            return contents.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return contents.GetEnumerator();
        }

        public event NotifyCollectionChangedEventHandler CollectionChanged;

        protected void OnCollectionChanged(NotifyCollectionChangedAction action, T item)
        {
            FireCollectionChanged(new NotifyCollectionChangedEventArgs(action, item));
        }

        protected void OnCollectionChanged(NotifyCollectionChangedAction action)
        {
            FireCollectionChanged(new NotifyCollectionChangedEventArgs(action));
        }

        private void FireCollectionChanged(NotifyCollectionChangedEventArgs args)
        {
            if (CollectionChanged != null)
                CollectionChanged(this, args);
        }

        public void Clear()
        {
            contents.Clear();
            // Clear sends a single Reset with no item list, so handlers must re-read the whole
            // collection.
            OnCollectionChanged(NotifyCollectionChangedAction.Reset);
        }

        public bool Contains(T item)
        {
            return contents.Contains(item);
        }

        public void CopyTo(T[] array, int arrayIndex)
        {
            contents.CopyTo(array, arrayIndex);
        }

        public bool IsReadOnly
        {
            get { return false; }
        }
        
        void IMaintainIndex.Add(object item)
        {
            // An object that is not T is ignored, like the other untyped members below.
            if (item is T)
                Add((T) item);
        }

        /// <summary>
        /// Objects of another type can never be members, so these members report false or do
        /// nothing instead of throwing.
        /// </summary>
        bool IMaintainIndex.Remove(object item)
        {
            return (item is T) && Remove((T) item);
        }

        void IMaintainIndex.Reconsider(object item)
        {
            if (item is T)
                Reconsider((T) item);
        }

        bool IMaintainIndex.Matches(object item)
        {
            return (item is T) && Matches((T) item);
        }

        bool IMaintainIndex.Contains(object item)
        {
            return item is T && Contains((T) item);
        }
    }
}
