/*
 * Holds one report as an identifier plus raw section texts keyed by section name; the parser
 * copies these and drops any empty section before use.
 */
using System.Collections.Generic;

namespace GaldaLor.Synergy.Asup.Parsing
{
    /// <summary>
    /// This class is used to store the ASUP contents.
    /// </summary>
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
