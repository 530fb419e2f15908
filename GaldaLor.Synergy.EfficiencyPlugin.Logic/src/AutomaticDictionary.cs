/*
 * Wraps a Dictionary so that reading a missing key returns a value from NewValueCreator instead of
 * throwing. By default that value is stored, so later reads return the same one. The indexer has
 * no setter, so entries only arise from such reads, and Keys and Values expose the live
 * collections of stored entries.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// A dictionary that will automatically intialize the value if it is missing instead of throwing an exception.
    /// </summary>
    public class AutomaticDictionary<TKey, TValue> where TValue : new()
    {
        private Dictionary<TKey, TValue> inner;
        
        public AutomaticDictionary(Func<TKey, TValue> newValueCreator)
        {
            KeepNewValues = true;
            this.inner = new Dictionary<TKey, TValue>();
            if (newValueCreator == null)
            {
                // With no creator, a missing key gets a parameterless-constructed value, which the
                // new() constraint guarantees is possible.
                NewValueCreator = key => new TValue();
            }
            else
            {
                NewValueCreator = newValueCreator;
            }
        }
        public AutomaticDictionary() : this(null)
        {
        }

        public Func<TKey, TValue> NewValueCreator { get; set; }
        public bool KeepNewValues { get; set; }

        public Dictionary<TKey, TValue>.KeyCollection Keys
        {
            get { return inner.Keys; }
        }

        public Dictionary<TKey, TValue>.ValueCollection Values
        {
            get { return inner.Values; }
        }
        
        public TValue this[TKey key]
        {
            get
            {
                if (inner.ContainsKey(key)) return inner[key];
                else
                {
                    var v = NewValueCreator(key);
                    // When KeepNewValues is false, each read of a missing key creates a fresh
                    // value that is not stored. Changes made to that value are lost, and the key
                    // never appears in Keys.
                    if (KeepNewValues) inner[key] = v;
                    return v;
                }
            }
        }
    }
}
