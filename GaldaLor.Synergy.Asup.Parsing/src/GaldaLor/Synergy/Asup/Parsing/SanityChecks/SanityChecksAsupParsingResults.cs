/*
 * Checks the model that one or two parsed reports built before it is used: the reports must
 * describe one storage system (a report and its partner's), and every volume must sit in an
 * aggregate (a volume named only by a later section, such as QTREE-STATUS, means the sections
 * disagree). A failed check throws the messenger's failure exception.
 */
using System.Linq;

namespace GaldaLor.Synergy.Asup.Parsing.SanityChecks
{
    public class SanityChecksAsupParsingResults
    {
        private readonly AsupParser parser;

        public SanityChecksAsupParsingResults(AsupParser parser)
        {
            this.parser = parser;
        }

        public void Check()
        {
            var model = parser.Model;
            if (model.StorageSystem.Count != 1)
            {
                throw parser.Messenger.MakeFailureException("the ASUPs describe {0} storage systems, not one", model.StorageSystem.Count);
            }
            var volume = model.Volume.FirstOrDefault(v => v.AggregateRow == null);
            if (volume != null)
            {
                throw parser.Messenger.MakeFailureException("volume {0} has no containing aggregate", volume.Name);
            }
        }
    }
}
