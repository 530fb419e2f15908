/*
 * Base of the parsing exceptions. Message names the report ("Parsing failed for A1 (M running V):
 * reason"); ShortMessage, set by AsupParsingMessenger, keeps the bare reason.
 */
using System;
using System.Runtime.Serialization;

namespace GaldaLor.Synergy.Asup.Parsing
{
    [Serializable]
    public class ParsingException : Exception
    {
        public ParsingException(string message)
            : base(message)
        {
        }

        public ParsingException(string message, Exception inner)
            : base(message, inner)
        {
        }

        protected ParsingException(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
        }

        public string ShortMessage { get; set; }
    }
}
