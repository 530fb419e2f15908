/*
 * Runs an action on each item of a sequence with the item's position, counted from 0.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.Common.Utility
{
    public static class EnumerableExtensions
    {
        public static void ForEachWithIndex<T>(this IEnumerable<T> items, Action<T, int> action)
        {
            int index = 0;
            foreach (T item in items)
            {
                action(item, index++);
            }
        }
    }
}
