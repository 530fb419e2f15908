/*
 * Carries the section filter settings; a new instance skips the usual suspects and names no
 * sections until they are set.
 */
using System;
using System.Collections.Generic;

namespace Synergy.AsupFetch
{
    public class AsupSectionFilterOptions
    {
        public AsupSectionFilterOptions() {
            SkipOptions = SectionSkipOptions.SkipUsualSuspects;
        }

        public SectionSkipOptions SkipOptions { get; set; }
        public IEnumerable<String> SpecifiedSections { get; set; }
    }
}
