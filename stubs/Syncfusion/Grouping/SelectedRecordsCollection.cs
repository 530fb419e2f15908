// Stand-in for Syncfusion Essential Studio (Syncfusion.Grouping): the selected records of a grid, in display order.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Syncfusion.Grouping
{
    public class SelectedRecordsCollection : IEnumerable
    {
        private readonly Func<List<SelectedRecord>> items;
        private readonly Action clear;

        internal SelectedRecordsCollection(Func<List<SelectedRecord>> items, Action clear)
        {
            this.items = items;
            this.clear = clear;
        }

        public int Count => items().Count;

        public SelectedRecord this[int index] => items()[index];

        public void Clear() => clear();

        public IEnumerator GetEnumerator() => items().GetEnumerator();
    }
}
