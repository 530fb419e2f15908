/*
 * Holds descriptive details of one report source: generation date, comment, long and short
 * identifiers, and source noun.
 */
using System;

namespace Synergy.AsupFetch
{
    public class AsupMetaData
    {
        public DateTime GenerationDate { get; set; }
        public String Comment { get; set; }
        public String Identifier { get; set; }
        public String ShortIdentifier { get; set; }
        public String SourceNoun { get; set; }
    }
}
