/*
 * Wraps a string-to-string dictionary so that every change raises a collection-changed event that
 * bound observers can follow. Writes go through the indexer, Add, Remove, Clear or Inhale, which
 * each update the inner map first and then raise Add, Replace, Remove or Reset. Reads, enumeration
 * and the Keys and Values views go straight to the inner map and raise nothing. The event handlers
 * are not serialized, so subscribers must attach again after deserialization.
 */
using System.Diagnostics.CodeAnalysis;
using System.Collections.Generic;
using System.Collections;
using System.Collections.Specialized;
using System;

namespace GaldaLor.Synergy.Model.Things
{   
    [Serializable]
    [SuppressMessage(category: "Microsoft.Maintainability", checkId: "CA1506:AvoidExcessiveClassCoupling", Justification="Just 5 more to go!")]
    public class OptionDictionary :
        IEnumerable<KeyValuePair<string, string>>, INotifyCollectionChanged
    {
        /// <summary>
        /// Single backing store, created once and never replaced, so Keys and Values expose views
        /// of this same map.
        /// </summary>
        Dictionary<string, string> mapping;
        
        public OptionDictionary()
        {
            mapping = new Dictionary<string, string>();
        }
        
        public OptionDictionary(IEnumerable<KeyValuePair<string, string>> pairs) : this()
        {
            // A null sequence yields an empty dictionary rather than throwing.
            if (pairs != null)
            {
                // Goes through the indexer, but no handler can be attached yet during
                // construction, so these events reach no one.
                Inhale(pairs);
            }
        }
        
        public string this[string key]
        {
            get
            {
                // Throws KeyNotFoundException for a missing key; TryGetValue is the non-throwing
                // probe.
                return mapping[key];
            }
            set
            {
                KeyValuePair<string,string> thingTouched = new KeyValuePair<string, string>(key, value);
                
                if (mapping.ContainsKey(key))
                {
                    string oldValue = mapping[key];
                    // Writing the value a key already holds changes nothing and raises no event,
                    // so observers only see real changes.
                    if (oldValue == value)
                    {
                        return;
                    }
                    mapping[key] = value;
                    KeyValuePair<string,string> oldThing = new KeyValuePair<string, string>(key, oldValue);
                    // Replace reports the new pair first and the old pair second, e.g. setting "a"
                    // from "1" to "2" reports new (a,2) and old (a,1).
                    OnCollectionChanged(new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Replace, thingTouched, oldThing));
                } 
                else
                {
                    mapping[key] = value;
                    OnCollectionChanged(new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Add, thingTouched));
                }
            }
        }
        
        public bool ContainsKey(string key)
        {
            return mapping.ContainsKey(key);
        }
        
        public void Add(string key, string value)
        {
            // Unlike the indexer, a duplicate key throws ArgumentException here, and no event is
            // raised because the insert fails before the notification.
            mapping.Add(key, value);            
            OnCollectionChanged(new NotifyCollectionChangedEventArgs(
                NotifyCollectionChangedAction.Add,
                new KeyValuePair<string, string>(key, value)));
        }
        
        public bool Remove(string key)
        {
            if (mapping.ContainsKey(key))
            {
                // The pair is captured before removal so the event can report the value that was
                // dropped.
                KeyValuePair<string,string> removedPair = new KeyValuePair<string,string>(key, mapping[key]);
                
                mapping.Remove(key);
                OnCollectionChanged(new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Remove, removedPair));
                return true;
            }
            // A missing key returns false and raises no event.
            return false;
        }
        
        public void Clear()
        {
            mapping.Clear();
            // Reset carries no items, so observers must re-read the whole collection.
            NotifyCollectionChangedEventArgs eventArgs = new NotifyCollectionChangedEventArgs(NotifyCollectionChangedAction.Reset);
            OnCollectionChanged(eventArgs);
        }
        
        public void Inhale(IEnumerable<KeyValuePair<string, string>> pairs)
        {
            foreach (var pair in pairs)
            {
                // Merging through the indexer overwrites existing keys (Replace) and adds new ones
                // (Add), one event per actual change; for a key repeated within pairs, the last
                // value wins.
                this[pair.Key] = pair.Value;
            }
        }

        /// <summary>
        /// Applies to the event's backing field so handlers are left out when the dictionary is
        /// serialized.
        /// </summary>
        [field:NonSerialized]
        public event NotifyCollectionChangedEventHandler CollectionChanged;
        protected virtual void OnCollectionChanged(NotifyCollectionChangedEventArgs args)
        {
            if (CollectionChanged != null)
            {
                CollectionChanged (this, args);
            }
        }

        public IEnumerator<KeyValuePair<string, string>> GetEnumerator()
        {
            return mapping.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return mapping.GetEnumerator(); 
        }
        
        public ICollection<string> Keys
        {
            get { return mapping.Keys; }
        }
        
        public ICollection<string> Values
        {
            get { return mapping.Values; }
        }

        public bool TryGetValue(string key, out string value)
        {
            return mapping.TryGetValue(key, out value);
        }

        public int Count
        {
            get { return mapping.Count; }
        }
    }
}
