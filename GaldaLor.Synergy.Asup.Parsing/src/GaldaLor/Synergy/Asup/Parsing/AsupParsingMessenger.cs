/*
 * Collects notes raised during parsing and builds exceptions labelled with the report being
 * parsed. It reads the owning parser's CurrentAsup and SendingController at call time, so labels
 * become more detailed once identity details have been read.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class AsupParsingMessenger
    {
        private readonly List<AsupParsingMessage> messages;
        private readonly AsupParser parser;

        public AsupParsingMessenger(AsupParser parser)
        {
            this.parser = parser;
            this.messages = new List<AsupParsingMessage>();
        }

        public IEnumerable<AsupParsingMessage> Messages
        {
            // Returns the underlying list typed as a sequence, so it reflects notes added later.
            get { return messages.AsEnumerable(); }
        }

        public void AddWarning(string fmt, params object[] args)
        {
            AddMessage(AsupParsingMessage.WarningLevel.Warning, fmt, args);
        }

        public void AddMessage(AsupParsingMessage.WarningLevel level, string fmt, params object[] args)
        {
            AsupParsingMessage message;
            // Non-Success notes read parser.CurrentAsup, so they can be added only after Parse has
            // set it; Success notes skip that and use an empty identifier.
            if (level == AsupParsingMessage.WarningLevel.Success)
            {
                message = GetAsupWarningMessage(String.Empty, level, fmt, args);
            }
            else
            {
                message = GetAsupWarningMessage(parser.CurrentAsup.AsupIdentifier, level, fmt, args);
            }

            messages.Add(message);
        }

        private AsupParsingMessage GetAsupWarningMessage(string asupId, AsupParsingMessage.WarningLevel level, string fmt, object[] args)
        {
            return new AsupParsingMessage()
            {
                AsupID = asupId,
                Message = string.Format(fmt, args),
                Level = level,
            };
        }

        /// <summary>
        /// Builds the exception but does not throw it; callers throw it themselves. ShortMessage
        /// keeps the bare text, while the message gets a prefix, e.g. "Parsing refused for A1 (M
        /// running V): reason".
        /// </summary>
        public ParsingRefusalException MakeRefusalException(string message)
        {
            string noteMessage = string.Format("Parsing refused for {0}: {1}", IdentifyAsup(), message);
            return new ParsingRefusalException(noteMessage)
            {
                ShortMessage = message
            };
        }

        public ParsingRefusalException MakeRefusalException(string format, params object[] args)
        {
            return MakeRefusalException(string.Format(format, args));
        }

        public ParsingFailureException MakeFailureException(string message)
        {
            string noteMessage = string.Format("Parsing failed for {0}: {1}", IdentifyAsup(), message);
            return new ParsingFailureException(noteMessage)
            {
                ShortMessage = message
            };
        }

        public ParsingFailureException MakeFailureException(string format, params object[] args)
        {
            return MakeFailureException(string.Format(format, args));
        }

        /// <summary>
        /// Prefers controller details, then the bare identifier, then a fixed placeholder when
        /// neither is known yet.
        /// </summary>
        private string IdentifyAsup()
        {
            if (parser.SendingController != null)
            {
                return IdentifyAsupWithControllerInformation();
            }

            if (this.parser.CurrentAsup != null)
            {
                return parser.CurrentAsup.AsupIdentifier;
            }

            return "(no identification possible)";
        }

        private string IdentifyAsupWithControllerInformation()
        {
            // Relies on CurrentAsup being set, which Parse does before any controller can be
            // found.
            PortableModel.StorageSystemRow storageSystemRow = parser.SendingController.StorageSystemRow;
            return
                string.Format("{0} ({1} running {2})",
                    parser.CurrentAsup.AsupIdentifier,
                    storageSystemRow.ImportedModel,
                    storageSystemRow.ImportedOperatingSystemVersion);
        }
    }
}
