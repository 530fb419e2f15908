// Stand-in for Dundas Gauge and Chart: the element collections, indexed by position or by Name.
using System;
using System.Collections.ObjectModel;
using System.Linq;

namespace Dundas
{
    public class NamedCollection<T> : Collection<T> where T : INamedElement
    {
        /// <summary>
        /// The element named name; an unknown name throws, as a lookup of a missing gauge part does.
        /// </summary>
        public T this[string name]
        {
            get
            {
                foreach (T item in this.Where(i => i.Name == name)) return item;
                throw new ArgumentException("No element named '" + name + "'.", nameof(name));
            }
        }
    }
}
