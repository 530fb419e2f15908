/*
 * Collects software name and license pairs from the section and, once input ends, stores them on
 * the sending controller as one comma-delimited string. Lines that do not match the license
 * pattern are ignored.
 */
using System;
using GaldaLor.Synergy.Model.Portability;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class ParsesSoftwareLicenses : ParsesAsupSections
    {
        /// <summary>
        /// Created on the first matching line, so it stays null when no line matches.
        /// </summary>
        CommaDelimitedDictionary commaDelimitedLicenses;

        public ParsesSoftwareLicenses(AsupParser parser, string licenses) : base(parser, licenses)
        {
            this.NextLineHandler = HandleAllLines;
        }

        void HandleAllLines(string line)
        {
            // A null line marks the end of input. The collected text is written only then, and
            // only if at least one license was found.
            if (line == null)
            {
                if (commaDelimitedLicenses != null)
                {
                    this.SendingController.CommaDelimitedLicenses = commaDelimitedLicenses.ToString();
                }

                return;
            }

            ExtractLicenseInfo(line);
        }

        void ExtractLicenseInfo(string line)
        {
            var match = Expressions.SoftwareLicenses.LookForLicenseInfo.Match(line);
            if (!match.Success) { return; }

            InitializeCommaDelimitedDictionaryIfNull();

            var softwareKey = match.Groups["software"].Value.ToString().Trim();
            var licenseValue = match.Groups["license"].Value.ToString().Trim();

            this.commaDelimitedLicenses[softwareKey] = licenseValue;
        
        }

        void InitializeCommaDelimitedDictionaryIfNull()
        {
            if (commaDelimitedLicenses == null)
            {
                commaDelimitedLicenses = new CommaDelimitedDictionary();
            }
        }
    }
}
