/*
 * Matches a license line: a software name followed by a run of X characters, such as "nfs
 * XXXXXXX". A license column made of other characters does not match.
 */
using System.Text.RegularExpressions;

namespace GaldaLor.Synergy.Asup.Parsing.Expressions
{
    public static class SoftwareLicenses
    {
        public static readonly Regex LookForLicenseInfo = new Regex(
@"# SOFTWARE LICENSES
            # Test data: http://asupdata.example/asupdw/asupEmails/20090808/AE20090808101/SOFTWARE-LICENSES            
            \s*(?<software>(\S+))            
            \s+(?<license>([X]+))", RegexOptions.IgnorePatternWhitespace);
    }
}
