/*
 * Read-only mirror of a source collection in which each source item is replaced by the result of a
 * converter. Source CollectionChanged events are applied step by step to an inner
 * ObservableCollection, whose own events are re-raised to subscribers with this object as sender.
 * Converted items are cached per source item by reference, so the same source object maps to the
 * same converted object until the source is reset.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Collections.Specialized;
using System.Linq;
using GaldaLor.Synergy.Core.ModelSupport.Properties;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    public class ConvertedObservableCollection<TSource, T> : INotifiableCollection<T>, IEqualityComparer<TSource>
    {
        private INotifyCollectionChanged source;
        private Func<TSource, T> converter;
        private ObservableCollection<T> target;
        /// <summary>
        /// Keyed by reference through this class's own IEqualityComparer, so two distinct but equal
        /// source items get separate converted items; a null source item makes the dictionary throw
        /// ArgumentNullException.
        /// </summary>
        private Dictionary<TSource, T> identityMap;

        public event NotifyCollectionChangedEventHandler CollectionChanged;

        public ConvertedObservableCollection(INotifyCollectionChanged source, Func<TSource, T> converter)
        {
            this.source = source;
            this.converter = converter;
            target = new ObservableCollection<T>();
            identityMap = new Dictionary<TSource, T>(this);

            // The initial fill runs before either handler is attached, so no source event is
            // handled and no target event is forwarded during construction.
            RefreshContentsFromSource();
            this.source.CollectionChanged += SourceCollection_CollectionChanged;
            target.CollectionChanged += TargetCollection_CollectionChanged;
        }

        private void SourceCollection_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            ApplySourceCollectionChangesToOurTargetCollection(e);
        }

        private void TargetCollection_CollectionChanged(object sender, NotifyCollectionChangedEventArgs e)
        {
            ForwardCollectionChangedEventsFromOurTargetToOurSubscribersUnderOurName(e);
        }

        private void ApplySourceCollectionChangesToOurTargetCollection(NotifyCollectionChangedEventArgs e)
        {
            switch (e.Action)
            {
                case NotifyCollectionChangedAction.Add:
                    HandleAddEvent(e);
                    break;
                case NotifyCollectionChangedAction.Remove:
                    HandleRemoveEvent(e);
                    break;
                case NotifyCollectionChangedAction.Move:
                    HandleMoveEvent(e);
                    break;
                case NotifyCollectionChangedAction.Replace:
                    // A replace is applied as removing the old items and then inserting the new
                    // ones.
                    HandleRemoveEvent(e);
                    HandleAddEvent(e);
                    break;
                case NotifyCollectionChangedAction.Reset:
                    RefreshContentsFromSource();
                    break;
            }
        }

        private void ForwardCollectionChangedEventsFromOurTargetToOurSubscribersUnderOurName(
            NotifyCollectionChangedEventArgs e)
        {
            if (CollectionChanged != null)
                CollectionChanged(this, e);
        }

        private IEnumerable<TSource> SourceMembers
        {
            // The source must also be enumerable and hold only TSource items, or the cast throws
            // InvalidCastException when enumerated.
            get { return ((System.Collections.IEnumerable) source).Cast<TSource>(); }
        }

        private void RefreshContentsFromSource()
        {
            target.Clear();
            // Clearing the map means every item is converted afresh after a Reset; subscribers see
            // one Reset followed by one Add per item.
            identityMap.Clear();
            foreach (var item in SourceMembers)
                target.Add(GetConversionResult(item));
        }

        private void HandleAddEvent(NotifyCollectionChangedEventArgs e)
        {
            var conversionResults = GetConversionResults(e.NewItems);
            
            // A negative index means the source gave no position, so the items are appended;
            // otherwise they are inserted one after another, so two items at index 2 land at 2 and
            // 3.
            if (e.NewStartingIndex < 0)
                conversionResults.ForEach(target.Add);
            else
            {
                int index = e.NewStartingIndex;
                foreach (var conversionResult in conversionResults)
                    target.Insert(index++, conversionResult);
            }
        }

        private void HandleRemoveEvent(NotifyCollectionChangedEventArgs e)
        {
            // Looking up old items may add them to the map; entries are kept after removal, so a
            // source item that returns later gets its earlier converted object.
            var conversionResults = GetConversionResults(e.OldItems);
            // Without a position, each converted item is removed from the target by equality; with
            // one, the item at that index is removed once per old item, since each removal shifts
            // the rest down: two items from index 1 remove original positions 1 and 2.
            if (e.OldStartingIndex < 0)
                conversionResults.ForEach(oldItem => target.Remove(oldItem));
            else
                foreach (var oldItem in conversionResults)
                {
                    target.RemoveAt(e.OldStartingIndex);
                }
        }

        private void HandleMoveEvent(NotifyCollectionChangedEventArgs e)
        {
            // The target item at OldStartingIndex is moved to NewStartingIndex, keeping positions
            // aligned with the source.
            target.Move(e.OldStartingIndex, e.NewStartingIndex);
        }

        private List<T> GetConversionResults(System.Collections.IList sourceMembers)
        {
            return sourceMembers.Cast<TSource>()
                .Select(sourceMember => GetConversionResult(sourceMember))
                .ToList();
        }

        private T GetConversionResult(TSource sourceMember)
        {
            // The converter runs only for a source item not yet in the map; later lookups reuse
            // its result.
            if (!identityMap.ContainsKey(sourceMember))
                identityMap[sourceMember] = converter(sourceMember);
            return identityMap[sourceMember];
        }

        #region implementation of IEqualityComparer<TSource>

        bool IEqualityComparer<TSource>.Equals(TSource x, TSource y)
        {
            return ReferenceEquals(x, y);
        }

        int IEqualityComparer<TSource>.GetHashCode(TSource obj)
        {
            // Hashing uses the reference identity, matching equality by reference, so the same
            // reference always hashes alike.
            return System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(obj);
        }

        #endregion



        #region implementation of ICollection<T>

        public void Add(T item)
        {
            throw new NotSupportedException(Resources.ThisCollectionIsReadOnlyToDirectModification);
        }

        public void Clear()
        {
            throw new NotSupportedException(Resources.ThisCollectionIsReadOnlyToDirectModification);
        }

        public bool Contains(T item)
        {
            return target.Contains(item);
        }

        public void CopyTo(T[] array, int arrayIndex)
        {
            target.CopyTo(array, arrayIndex);
        }

        public int Count
        {
            get { return target.Count(); }
        }

        public bool IsReadOnly
        {
            get { return true; }
        }

        public bool Remove(T item)
        {
            throw new NotSupportedException(Resources.ThisCollectionIsReadOnlyToDirectModification);
        }

        #endregion

        #region implementation of IEnumerable<out T>

        public IEnumerator<T> GetEnumerator()
        {
            return target.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return target.GetEnumerator();
        }

        #endregion
    }
}
