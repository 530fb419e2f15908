/*
 * Base class for a source of report sections. Subclasses list section names and fetch the text of
 * one section, and the indexer caches fetched text by name, so each section is fetched at most
 * once per instance. Metadata, ToString and the hash code all come from the subclass hooks.
 */
using System;
using System.Collections.Generic;

namespace Synergy.AsupFetch
{
    public abstract class ProvidesAsupSectionContent
    {
        private Dictionary<string, string> cachedSections;

        public ProvidesAsupSectionContent()
        {
            cachedSections = new Dictionary<string, string>();
        }
        
        /// <summary>
        /// Not cached: each read calls GetAvailableSectionNames again.
        /// </summary>
        public IEnumerable<String> Keys {
            get { return GetAvailableSectionNames(); }
        }
        
        public IEnumerable<String> CachedKeys {
            get { return cachedSections.Keys; }
        }
        
        /// <summary>
        /// A null result is stored too, so a name without content is not fetched again.
        /// </summary>
        public String this[string key]
        {
            get {
                if (!cachedSections.ContainsKey(key)) {
                    cachedSections[key] = GetSectionContentByName(key);
                }
                return cachedSections[key];
            }
        }
        
        /// <summary>
        /// Built anew on every read, which calls five hooks each time.
        /// </summary>
        public AsupMetaData AsupMetaData {
            get {
                return new AsupMetaData() {
                    Comment = GetDisplayableComment(),
                    GenerationDate = GetGenerationDate(),
                    Identifier = GetDistinctUserFriendlyIdentifier(),
                    ShortIdentifier = GetShortUserFriendlyIdentifier(),
                    SourceNoun = GetProviderNoun()
                };
            }
        }

        public override String ToString()
        {
            return this.GetDistinctUserFriendlyIdentifier();
        }
        
        /// <summary>
        /// Instances with the same distinct identifier get the same hash code.
        /// </summary>
        public override int GetHashCode()
        {
            return this.GetDistinctUserFriendlyIdentifier().GetHashCode();
        }

        protected abstract IEnumerable<String> GetAvailableSectionNames();
        protected abstract String GetSectionContentByName(String name);
        protected abstract String GetDistinctUserFriendlyIdentifier();
        protected abstract String GetShortUserFriendlyIdentifier();
        protected abstract DateTime GetGenerationDate();
        protected abstract String GetDisplayableComment();
        protected abstract String GetProviderNoun();
    }
}
