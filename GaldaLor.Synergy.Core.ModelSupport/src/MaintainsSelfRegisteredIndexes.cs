/*
 * Tracks every object added to it as a member and keeps the indexes those members declare up to
 * date. Adding a member pushes it into every existing index whose element type it matches, then
 * lets an IWantToRegisterIndexes member declare its own indexes through this registry. Each
 * declared index is built lazily, stocked from the current members and recorded under both its
 * declarer and its element type. Reconsider refreshes indexes after a member changes, and Remove
 * drops the member with every index it declared.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    public class MaintainsSelfRegisteredIndexes : IHandleIndexRegistrations, IMaintainIndex
    {
        /// <summary>
        /// Keys are the members; each value holds the indexes that member declared, so a member
        /// with no indexes maps to an empty set.
        /// </summary>
        private Dictionary<object, HashSet<IMaintainIndex>> indexesByDeclaringObject;
        /// <summary>
        /// Maps an element type to the indexes over that type, used to find the indexes that should
        /// see a new or changed member.
        /// </summary>
        private Dictionary<Type, HashSet<IMaintainIndex>> indexesByReturnType;

        public MaintainsSelfRegisteredIndexes()
        {
            indexesByDeclaringObject = new Dictionary<object, HashSet<IMaintainIndex>>();
            indexesByReturnType = new Dictionary<Type, HashSet<IMaintainIndex>>();
        }

        public void Add(object item)
        {
            if (Contains(item))
                return;

            // The item becomes a member before it declares indexes, so an index forced during
            // DeclareIndexes can be recorded under it and may include the item itself.
            AddNewMember(item);
            AddNewMemberToExistingIndexes(item);
            if (item is IWantToRegisterIndexes)
                AskObjectToDeclareIndexesAndStockThemIncludingWithSelf(item);
        }

        private void AddNewMember(object item)
        {
            indexesByDeclaringObject[item] = new HashSet<IMaintainIndex>();
        }

        private void AddNewMemberToExistingIndexes(object item)
        {
            GetInterestedIndexesByItemType(item).ToList().ForEach(index => index.Add(item));
        }

        public bool Remove(object item)
        {
            if (Contains(item))
            {
                // The item leaves every index first, including those it declared, and only then
                // are its own indexes cleared and forgotten.
                RemoveItemFromIndexes(item);
                RemoveIndexesDeclaredByItem(item);
                return true;
            }

            return false;
        }

        public void Reconsider(object item)
        {
            if (Contains(item))
                UpdateIndexesToReflectChangeInMember(item);
            else
                Add(item);
        }

        public bool Matches(object item)
        {
            return true;
        }

        public bool Contains(object item)
        {
            return indexesByDeclaringObject.ContainsKey(item);
        }

        public int Count
        {
            get { return indexesByDeclaringObject.Count; }
        }

        void IMaintainIndex.Clear()
        {
            throw new NotImplementedException("DO NOT IMPLEMENT");
        }

        private void UpdateIndexesToReflectChangeInMember(object item)
        {
            GetInterestedIndexesByItemType(item).ToList().ForEach(index => index.Reconsider(item));
            // Indexes declared by the changed item re-check their contents, but ReconsiderAll only
            // drops entries that no longer match; members that newly match enter when they are
            // themselves reconsidered.
            GetIndexesDeclaredByObject(item).ToList().ForEach(index => index.ReconsiderAll());
        }

        private IEnumerable<IMaintainIndex> GetInterestedIndexesByItemType(object item)
        {
            // Example: for a Dog deriving from Animal and implementing IPet, the lookup checks
            // Dog, Animal, Object and IPet, so an index declared over Animal or IPet receives the
            // Dog.
            return GetTypesAndInterfaces(item.GetType())
                .Where(type => indexesByReturnType.ContainsKey(type))
                .SelectMany(type => indexesByReturnType[type])
                .Distinct();
        }

        private static List<Type> GetTypesAndInterfaces(Type type)
        {
            var results = new List<Type>();

            var current = type;
            while (current != null)
            {
                results.Add(current);
                current = current.BaseType;
            }

            results.AddRange(type.GetInterfaces());

            return results;
        }

        private void AskObjectToDeclareIndexesAndStockThemIncludingWithSelf(object item)
        {
            ((IWantToRegisterIndexes) item).DeclareIndexes(this);
        }

        System.Lazy<INotifiableCollection<T>> IHandleIndexRegistrations.DeclareIndex<T>(object item,
                                                                                         Predicate<T> criterion)
        {
            // The index is built only when Value is first read; Lazy runs the factory once, so
            // later reads return the same view.
            return new Lazy<INotifiableCollection<T>>(() => DeclareIndex(item, criterion));
        }

        private INotifiableCollection<T> DeclareIndex<T>(object item, Predicate<T> criterion)
        {
            // Because criterion is a Predicate<T>, this is typeof(T).
            var criterionArgumentType = criterion.GetType().GetGenericArguments()[0];

            var index = new IndexOf<T>(criterion);
            StockIndexFromExistingMembership(criterionArgumentType, index);
            // The declarer must still be a member at this point, or the dictionary lookup throws
            // KeyNotFoundException.
            RecordIndexAgainstThisObject(item, index);
            RecordIndexAgainstArgumentType(criterion, index);

            return new ReadOnlyNotifiableCollection<T>(index);
        }

        private void StockIndexFromExistingMembership<T>(Type criterionType, IndexOf<T> index)
        {
            // Only members assignable to T are offered, and IndexOf.Add still applies the
            // criterion to each of them.
            indexesByDeclaringObject.Keys
                .Where(member => criterionType.IsAssignableFrom(member.GetType()))
                .ToList()
                .ForEach(member => ((IMaintainIndex) index).Add(member));
        }

        private void RecordIndexAgainstThisObject<T>(object item, IndexOf<T> index)
        {
            GetIndexesDeclaredByObject(item).Add(index);
        }

        private void RecordIndexAgainstArgumentType<T>(Predicate<T> predicate, IndexOf<T> index)
        {
            var type = predicate.GetType().GetGenericArguments()[0];
            GetIndexesSharingArgumentType(type).Add(index);
        }

        private HashSet<IMaintainIndex> GetIndexesDeclaredByObject(object item)
        {
            return indexesByDeclaringObject[item];
        }

        private HashSet<IMaintainIndex> GetIndexesSharingArgumentType(Type type)
        {
            if (!indexesByReturnType.ContainsKey(type))
                indexesByReturnType[type] = new HashSet<IMaintainIndex>();

            return indexesByReturnType[type];
        }

        private void RemoveIndexesDeclaredByItem(object item)
        {
            var declaredIndexes = indexesByDeclaringObject[item].ToList();
            var indexByTypeSets = indexesByReturnType.Values.ToList();
            
            // Clearing raises Reset through each read-only view before the index stops being
            // tracked.
            declaredIndexes.ForEach(index => index.Clear());
            declaredIndexes.ForEach(index => indexByTypeSets.ForEach(set => set.Remove(index)));
            indexesByDeclaringObject.Remove(item);
        }

        private void RemoveItemFromIndexes(object item)
        {
            // Every declared index is asked regardless of its type; IndexOf ignores objects that
            // are not its T.
            foreach (var indexSet in indexesByDeclaringObject.Values)
                foreach (var index in indexSet)
                    index.Remove(item);
        }

        void IMaintainIndex.ReconsiderAll()
        {
            throw new NotImplementedException("DO NOT IMPLEMENT");
        }

        public override string ToString()
        {
            // Example: two members declaring three and zero indexes, with one element type in use,
            // give tracks 3 indexes, 2 objects, 1 types.
            return string.Format("{0} (tracks {1} indexes, {2} objects, {3} types)",
                                 GetType(),
                                 indexesByDeclaringObject.Values.Select(tracker => tracker.Count).Sum(),
                                 indexesByDeclaringObject.Count,
                                 indexesByReturnType.Count);
        }
    }
}
