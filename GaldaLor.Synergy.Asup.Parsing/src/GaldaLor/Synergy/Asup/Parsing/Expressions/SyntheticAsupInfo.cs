/*
 * Patterns that rebuild asup_info keys from SYSCONFIG-A lines (BuildsSyntheticAsupInfoSection); the
 * two System ID patterns also tell DetermineWrappedContent that SYSCONFIG-A kept its lines whole.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SyntheticAsupInfo
    {
        /// <summary>
        /// "System ID: 0118 (f1); partner ID: 0119 (f2)" gives 0118, f1, 0119 and f2.
        /// </summary>
        public static readonly Regex LookForSystemIdWithPartnerDetails = new Regex(@"^\s*System\sID:\s*(\d+)\s*\(([^)]+)\);\s*partner\sID:\s*(\S+?)\s*\(([^)]+)\)");

        public static readonly Regex LookForSystemIdOnly = new Regex(@"^\s*System\sID:\s*(\S+)\s*\(([^)]*)\)");

        public static readonly Regex LookForModelName = new Regex(@"^\s*Model\sName:\s*(\S+)");

        /// <summary>
        /// The slot 0 board's name in brackets, the model's fallback: "slot 0: System Board 2.6 GHz (System Board XVI C2)".
        /// </summary>
        public static readonly Regex LookForUnknownSystemModel = new Regex(@"^\s*slot\s0:\sSystem\sBoard.*\(([^)]+)\)");

        public static readonly Regex LookForSystemSerialNo = new Regex(@"^\s*(?:System|Backplane)?\s?Serial\sNumber:\s*(\S+)");

        /// <summary>
        /// "GaldaLor Release 7.3.1: Thu Jan 8 ..." gives 7.3.1.
        /// </summary>
        public static readonly Regex LookForSystemVersion = new Regex(@"^\s*(?:GaldaLor|Data\sONTAP)\sRelease\s([^:\s]+)");
    }
}
