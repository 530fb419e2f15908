/*
 * Thrown when a report is readable but describes a system the parser declines.
 */
using System;
using System.Runtime.Serialization;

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

        public ParsingRefusalException(string message, Exception inner)
            : base(message, inner)
        {
        }

        protected ParsingRefusalException(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }
    }
}
