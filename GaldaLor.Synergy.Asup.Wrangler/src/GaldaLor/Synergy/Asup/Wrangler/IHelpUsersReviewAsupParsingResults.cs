/*
 * The review screen as the wizard fills it: the details of up to two ASUPs and the parser's
 * messages.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Asup.Parsing;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public interface IHelpUsersReviewAsupParsingResults
    {
        AsupDetails Asup1Details { get; set; }
        AsupDetails Asup2Details { get; set; }
        IEnumerable<AsupParsingMessage> Messages { get; set; }
        void Clear();
    }
}
