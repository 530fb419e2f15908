/*
 * A collection that reports its changes through CollectionChanged; the model's indexes are handed out as these.
 */
using System.Collections.Generic;
using System.Collections.Specialized;

namespace GaldaLor.Synergy.Core.ModelSupport
{
    public interface INotifiableCollection<T> : ICollection<T>, INotifyCollectionChanged
    {
    }
}
