/*
 * Holds one support report as section texts keyed by section name, plus an identifier that
 * messages and exceptions use to name the report.
 */
using System.Collections.Generic;
using com.galdalor.pelnevan.synergy.dbapi20;
using com.galdalor.pelnevan.synergy.ModelPortability;

namespace Synergy.AsupParsing
{
    public class AsupContents
    {
        public AsupContents(string asupIdentifier)
        {
            AsupIdentifier = asupIdentifier;
            SectionContents = new Dictionary<string, string>();
        }
        public string AsupIdentifier { get; set; }
        public Dictionary<string, string> SectionContents { get; private set; }
    }
}
