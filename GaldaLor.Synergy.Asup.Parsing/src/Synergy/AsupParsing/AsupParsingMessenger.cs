/*
 * Collects parsing messages for the owning AsupParser and builds refusal and failure exceptions
 * whose text names the report. It reads the parser's CurrentAsup and SendingController at call
 * time, so each label reflects the report being parsed at that moment. The message list is never
 * cleared, so it gathers messages from every report the parser handles.
 */
using System.Collections.Generic;
using System.Linq;

namespace Synergy.AsupParsing
{
    public class AsupParsingMessenger
    {
        List<AsupParsingMessage> messages;
        AsupParser parser;

        public AsupParsingMessenger(AsupParser parser)
        {
            this.parser = parser;
            messages = new List<AsupParsingMessage>();
        }

        public IEnumerable<AsupParsingMessage> Messages { get { return messages.AsEnumerable(); } }

        public void AddWarning(string fmt, params object[] args)
        {
            AddMessage(AsupParsingMessage.WarningLevel.Warning, fmt, args);
        }

        /// <summary>
        /// The text goes through string.Format, so literal braces in fmt must be doubled. Every
        /// level except Success reads CurrentAsup.AsupIdentifier, so Parse must have set
        /// CurrentAsup first.
        /// </summary>
        public void AddMessage(AsupParsingMessage.WarningLevel level, string fmt, params object[] args)
        {
            AsupParsingMessage message;
            if (level == AsupParsingMessage.WarningLevel.Success)
                message = GetAsupWarningMessage(string.Empty, level, fmt, args);
            else
                message = GetAsupWarningMessage(parser.CurrentAsup.AsupIdentifier, level, fmt, args);
            messages.Add(message);
        }

        private AsupParsingMessage GetAsupWarningMessage(string asupId, AsupParsingMessage.WarningLevel level, string fmt, object[] args)
        {
            return new AsupParsingMessage()
            {
                AsupID = asupId,
                Message = string.Format(fmt, args),
                Level = level
            };
        }

        /// <summary>
        /// Returns the exception instead of throwing it, so the caller throws. The full text reads
        /// "Parsing refused for ID (model running version): reason", while ShortMessage keeps only
        /// the reason.
        /// </summary>
        public ParsingRefusalException MakeRefusalException(string message)
        {
            var metaMessage = string.Format("Parsing refused for {0}: {1}", IdentifyAsup(), message);
            return new ParsingRefusalException(metaMessage)
            {
                ShortMessage = message
            };
        }

        public ParsingRefusalException MakeRefusalException(string format, params object[] args)
        {
            return MakeRefusalException(string.Format(format, args));
        }

        /// <summary>
        /// Built the same way as the refusal exception, with "failed" in place of "refused".
        /// </summary>
        public ParsingFailureException MakeFailureException(string message)
        {
            var metaMessage = string.Format("Parsing failed for {0}: {1}", IdentifyAsup(), message);
            return new ParsingFailureException(metaMessage)
            {
                ShortMessage = message
            };
        }

        public ParsingFailureException MakeFailureException(string format, params object[] args)
        {
            return MakeFailureException(string.Format(format, args));
        }

        /// <summary>
        /// Prefers the controller details, falls back to the bare identifier, and ends with fixed
        /// text when nothing is known yet.
        /// </summary>
        private string IdentifyAsup()
        {
            if (parser.SendingController != null)
            {
                return IdentifyAsupWithControllerInformation();
            }
            if (parser.CurrentAsup != null)
            {
                return parser.CurrentAsup.AsupIdentifier;
            }
            return "(no identification possible)";
        }

        /// <summary>
        /// Assumes CurrentAsup is set whenever SendingController is, which Parse ensures by setting
        /// it first.
        /// </summary>
        private string IdentifyAsupWithControllerInformation()
        {
            var storageSystemRow = parser.SendingController.StorageSystemRow;
            return string.Format("{0} ({1} running {2})", parser.CurrentAsup.AsupIdentifier,
                                        storageSystemRow.ImportedModel,
                                        storageSystemRow.ImportedOperatingSystemVersion);
        }
    }
}
