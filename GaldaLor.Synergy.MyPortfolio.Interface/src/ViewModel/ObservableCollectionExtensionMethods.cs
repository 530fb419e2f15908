/*
 * Makes an ObservableCollection hold the same items as a sequence by removing and adding only the
 * differences, comparing items with Contains under default equality.
 */
using System;
using System.Collections.ObjectModel;
using System.Linq;

namespace GaldaLor.Synergy.MyPortfolio.Interface.ViewModel
{
    /// <summary>
    /// ObservableCollection extension methods
    /// </summary>
    public static class ObservableCollectionExtensionMethods
    {
        /// <summary>
        /// Update
        /// </summary>
        /// <typeparam name="T">type</typeparam>
        /// <param name="target">target</param>
        /// <param name="source">source</param>
        public static void UpdateFromEnumerable<T>(this ObservableCollection<T> target, System.Collections.Generic.IEnumerable<T> source)
        {
            // ToList snapshots the matches before any removal, so the collection is not changed
            // while it is being enumerated. Target [A,B,C] with source [C,D] becomes [C].
            target.Where(shelf => !source.Contains(shelf))
                .ToList()
                .ForEach(shelf => target.Remove(shelf));

            // New items are appended at the end, so in the example the collection ends as [C,D].
            // Items in source that appear more than once and are missing from target are all
            // added.
            source.Where(shelf => !target.Contains(shelf))
                .ToList()
                .ForEach(shelf => target.Add(shelf));
        }
    }
}
