/*
 * Base for support bundle readers: subclasses list the section names and load each section's text,
 * and this class caches that text per name. Reading through the indexer is what fills the cache,
 * so CachedKeys grows only as sections are read. Summary details, ToString and GetHashCode all
 * come from the subclass methods each time they are asked for.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Security.Cryptography;
using Synergy.AsupFetch;

namespace Pelberia.AsupFetch
{
    public abstract class ProvidesAsupSectionContentBase
    {
        private Dictionary<string, string> cachedSections;
        
        public ProvidesAsupSectionContentBase()
        {
            cachedSections = new Dictionary<string, string>();
        }

        public IEnumerable<string> Keys { get { return GetAvailableSectionNames(); } }
        /// <summary>
        /// Lists only the names already read through the indexer, not every available section.
        /// </summary>
        public IEnumerable<string> CachedKeys { get { return cachedSections.Keys; } }

        /// <summary>
        /// The first read of a key calls the subclass loader and stores its result, even null, so
        /// an unknown section is not looked up again; a null key throws from the dictionary.
        /// </summary>
        public string this[string key]
        {
            get
            {
                if (!cachedSections.ContainsKey(key))
                {
                    cachedSections[key] = GetSectionContentByName(key);
                }

                return cachedSections[key];
            }
        }

        public AsupMetaData AsupMetaData
        {
            get
            {
                // Built anew on every get, calling each subclass method once, with nothing cached.
                return new AsupMetaData
                {
                    Comment = GetDisplayableComment(),
                    GenerationDate = GetGenerationDate(),
                    Identifier = GetDistinctUserFriendlyIdentifier(),
                    ShortIdentifier = GetShortUserFriendlyIdentifier(),
                    SourceNoun = GetProviderNoun()
                };
            }
        }
        
        protected abstract IEnumerable<string> GetAvailableSectionNames();
        protected abstract string GetSectionContentByName(string name);
        protected abstract string GetDistinctUserFriendlyIdentifier();
        protected abstract string GetShortUserFriendlyIdentifier();
        protected abstract DateTime GetGenerationDate();
        protected abstract string GetDisplayableComment();
        protected abstract string GetProviderNoun();

        public override string ToString()
        {
            return GetDistinctUserFriendlyIdentifier();
        }

        /// <summary>
        /// Two providers with the same distinct identifier give the same hash.
        /// </summary>
        public override int GetHashCode()
        {
            return GetDistinctUserFriendlyIdentifier().GetHashCode();
        }
    }
}
