/*
 * Thrown when a report is readable but describes a system the parser declines.
 */
using System;

namespace GaldaLor.Synergy.Asup.Parsing
{
    /// <summary>
    /// The report is readable but describes a system the parser declines (cluster takeover,
    /// virtual switch, traditional volumes, an aggregate offline, an unsupported version or model).
    /// </summary>
    [Serializable]
    public class ParsingRefusalException : ParsingException
    {
        public ParsingRefusalException(string message)
            : base(message)
        {
        }
    }
}
