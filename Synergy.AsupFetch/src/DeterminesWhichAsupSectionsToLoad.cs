/*
 * Narrows, in place, a map from section name to a wanted flag according to the filter options.
 * Flags are only ever cleared and never set, so a section that is already unwanted stays unwanted.
 * The caller then drops the entries that are false.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Synergy.AsupFetch
{
    public static class DeterminesWhichAsupSectionsToLoad
    {
        public static void ReviseSectionWantageBySectionLoadOptions(AsupSectionFilterOptions options, Dictionary<String, bool> section_wantage)
        {
            if (options != null) {
                ReviseSectionWantageByKnownSectionLoadOptions(options, section_wantage);
            } else {
                // Null options mean the defaults, which skip the usual suspects.
                ReviseSectionWantageByKnownSectionLoadOptions(new AsupSectionFilterOptions(), section_wantage);
            }
        }

        private static void ReviseSectionWantageByKnownSectionLoadOptions(AsupSectionFilterOptions options, Dictionary<string, bool> section_wantage)
        {
            if (options == null) {
                throw new ArgumentNullException("section_wantage");
            }
            
            // SkipNothing leaves every flag as it is.
            if (options.SkipOptions != SectionSkipOptions.SkipNothing) {
                // The specified names become a lookup set, and a null list counts as none;
                // ToDictionary throws if a name is repeated.
                Dictionary<String, bool> optionsdict = (options.SpecifiedSections ?? Enumerable.Empty<String>()).ToDictionary(s => s, s => true);
                // The keys are copied first because the loop writes to the dictionary, and
                // changing it while enumerating its live key collection would throw.
                List<String> keys = new List<string>(section_wantage.Keys);
                foreach (String key in keys) {
                    bool ends_with_dot_gz = key.EndsWith(".gz");
                    // Usual suspects are names ending in .gz plus these five exact, case-sensitive
                    // names.
                    bool is_other_usual_suspect = key.Equals("MESSAGES") || key.Equals("FC-LINK-STATS") || key.Equals("FC-STATS") || key.Equals("LEAK-DATA") || key.Equals("SNAP-STATUS");
                    bool old_section_wantage = section_wantage[key];
                    bool is_usual_suspect = ends_with_dot_gz || is_other_usual_suspect;
                    bool is_compressed_only = ends_with_dot_gz;
                    
                    bool new_section_wantage = old_section_wantage;
                    switch (options.SkipOptions) {
                        case SectionSkipOptions.SkipUsualSuspects:
                            new_section_wantage = old_section_wantage && !is_usual_suspect ? true : false;
                            break;
                        case SectionSkipOptions.SkipCompressedOnly:
                            new_section_wantage = old_section_wantage && !is_compressed_only;
                            break;
                        case SectionSkipOptions.LoadSpecifiedSections:
                            // For example, with MESSAGES specified, MESSAGES stays wanted while
                            // FC-STATS and any .gz section are cleared; ordinary sections stay
                            // wanted.
                            new_section_wantage = old_section_wantage && (!is_usual_suspect || optionsdict.ContainsKey(key));
                            break;
                        case SectionSkipOptions.LoadOnlySpecifiedSections:
                        case SectionSkipOptions.EventLogs:
                        case SectionSkipOptions.SkipProprietarySections:
                            // Anything not named in SpecifiedSections is cleared, whether or not
                            // it is a usual suspect.
                            new_section_wantage = old_section_wantage && optionsdict.ContainsKey(key);
                            break;
                        case SectionSkipOptions.SkipNothing:
                            break;
                    }
                    section_wantage[key] = new_section_wantage;
                }
            }
        }
    }
}
