/*
 * Detects line-wrapped report text by checking whether lines that known patterns should match in
 * one piece are present. SYSCONFIG-A, SYSCONFIG-R and LUN-CONFIGURATION are checked in that order,
 * and the first section judged wrapped ends the checks. An absent section never counts as wrapped.
 * The result is computed once in the constructor and exposed through IsExist.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using GaldaLor.Synergy.Asup.Parsing.Expressions;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class DetermineWrappedContent
    {
        Dictionary<string, string> asupSections;

        public DetermineWrappedContent(Dictionary<string, string> sectionsContent)
        {
            asupSections = sectionsContent;
            IsExist = CheckSysconfigAContent();
            if (!IsExist)
            {
                IsExist = CheckSysconfigRContent();
            }
            if (!IsExist)
            {
                IsExist = CheckLunConfigurationContent();
            }
        }

        public bool IsExist { get; private set; }

        bool CheckSysconfigAContent()
        {
            if (!asupSections.ContainsKey("SYSCONFIG-A"))
            {
                return false;
            }

            var expressions = new List<Regex>()
            {
                SyntheticAsupInfo.LookForSystemIdWithPartnerDetails,
                SyntheticAsupInfo.LookForSystemIdOnly
            };

            // Counts as wrapped when no line matched the system ID patterns while the section
            // still held some text that is not a separator.
            return !ReadContentLineByLineAndFindMatch(expressions, asupSections["SYSCONFIG-A"]);
        }

        bool CheckSysconfigRContent()
        {
            if (!asupSections.ContainsKey("SYSCONFIG-R"))
            {
                return false;
            }

            // Either a disk line or any line mentioning a virtual switch shows that SYSCONFIG-R
            // kept its lines intact.
            var expressions = new List<Regex>()
            {
                SysConfigR.DiskMatcher,
                new Regex(@"Virtual\s+Switch")
            };

            return !ReadContentLineByLineAndFindMatch(expressions, asupSections["SYSCONFIG-R"]);
        }

        bool CheckLunConfigurationContent()
        {
            if (!asupSections.ContainsKey("LUN-CONFIGURATION"))
            {
                return false;
            }

            var expressions = new List<Regex>()
            {
                LunConfiguration.LookForLunConfiguration
            };

            return !ReadContentLineByLineAndFindMatch(expressions, asupSections["LUN-CONFIGURATION"]);
        }

        bool ReadContentLineByLineAndFindMatch(List<Regex> expressions, string content)
        {
            // Returns true on the first matching line. Without a match it returns
            // holdsOnlySeparators, which stays true only when every non-empty line starts with
            // "=". So a section holding just "===== SYSCONFIG-R =====" passes, while
            // one with real text but no match returns false, and its caller reports wrapping.
            bool matchFound = false;
            bool holdsOnlySeparators = true;
            using (var reader = new StringReader(content))
            {
                while (true)
                {
                    string line = reader.ReadLine();

                    if (line == null)
                    {
                        break; // end of content
                    }
                    line = line.Trim();
                    if (!string.IsNullOrEmpty(line) && !line.StartsWith("="))
                    { 
                        holdsOnlySeparators = false;
                    }
                    if (!string.IsNullOrEmpty(line))
                    {
                        // Both branches test the same thing; a single pattern simply skips the
                        // loop.
                        if (expressions.Count > 1)
                        {
                            matchFound = CheckIfMatchFound(expressions, line);
                        }
                        else
                        {
                            matchFound = CheckIfMatchFound(expressions[0], line);
                        }
                        if (matchFound)
                        {
                            break;
                        }
                    }
                }
            }
            return matchFound ? true : holdsOnlySeparators;
        }

        static bool CheckIfMatchFound(List<Regex> expressions, string line)
        {
            bool matchFound = false;
            foreach (var expression in expressions)
            {
                matchFound = expression.Match(line).Success;
                if (matchFound)
                {
                    break;
                }
            }
            return matchFound;
        }

        static bool CheckIfMatchFound(Regex expression, string line) 
        {
            return expression.Match(line).Success;
        }
    }
}
