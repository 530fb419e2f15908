/*
 * Turns SYSCONFIG-A text into the same key:value lines that an asup_info section holds. Each
 * trimmed line is tried against a set of patterns, and the first value found for a key is kept.
 * Two fallbacks then fill sys_version and sys_model, and the keys are written out in sorted order.
 * The result is built on the first read of AsupInfo and cached after that.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.IO;

namespace Synergy.AsupParsing
{
    public class BuildsSyntheticAsupInfoSection
    {
        private string sysConfigAContent;
        private string asupInfoSection;
        /// <summary>
        /// Maps each pattern to the keys its capture groups fill: group 1 fills the first key,
        /// group 2 the second, and so on.
        /// </summary>
        private Dictionary<Regex, string[]> expressions;

        public BuildsSyntheticAsupInfoSection(string sysConfigAContent)
        {
            this.sysConfigAContent = sysConfigAContent;
            InitializeExpressionList();
        }

        public string AsupInfo
        {
            get
            {
                if (asupInfoSection == null)
                {
                    asupInfoSection = BuildSyntheticAsupInfoSection();
                }
                return asupInfoSection;
            }
        }

        private string BuildSyntheticAsupInfoSection()
        {
            var foundValues = new Dictionary<string, string>();
            using (var reader = new StringReader(sysConfigAContent))
            {
                while (true)
                {
                    var line = reader.ReadLine();
                    if (line == null)
                    {
                        break;
                    }
                    line = line.Trim();
                    FindValuesInLineUsingExpressions(foundValues, line);
                }
            }
            CreateUnknownSysVersionKeyForSC200ModelIfNotFound(foundValues);
            CreateSysModelKeyIfNotFound(foundValues);
            return RenderFoundValuesInAsupInfoFormat(foundValues);
        }

        private void CreateUnknownSysVersionKeyForSC200ModelIfNotFound(Dictionary<string, string> foundValues)
        {
            // Only that one model with no release line gets a sys_version of unknown.
            if (!foundValues.ContainsKey("sys_version") && foundValues.ContainsKey("sys_model") && foundValues["sys_model"] == "SC200")
                foundValues.Add("sys_version", "unknown");
        }

        private void CreateSysModelKeyIfNotFound(Dictionary<string, string> foundValues)
        {
            // Without a Model Name line, the slot 0 board name stands in: a board captured as (B1)
            // gives sys_model unknown_B1. The helper key is always removed, so it never reaches
            // the output.
            if (!foundValues.ContainsKey("sys_model") && foundValues.ContainsKey("unknown_sys_model"))
                foundValues.Add("sys_model", "unknown_" + foundValues["unknown_sys_model"]);
            foundValues.Remove("unknown_sys_model");
        }

        private void FindValuesInLineUsingExpressions(Dictionary<string, string> foundValues, string line)
        {
            // This exact line is skipped, so ASUP_WEEKLY is never stored as the serial number.
            if (line.Equals("System Serial Number: ASUP_WEEKLY"))
            {
                return;
            }
            foreach (var regEx in expressions.Keys)
            {
                var propertyNames = expressions[regEx];
                //Stop checking if you have all valid serial numbers
                if (foundValues.ContainsKey("sys_serialno") && propertyNames[0] == "sys_serialno")
                {
                    continue;
                }
                // The first pattern that matches ends the scan of this line. For example, "System
                // ID: 0118 (f1); partner ID: 0119 (f2)" fills system_id 0118, hostname f1,
                // p0_system_id 0119 and p0_hostname f2, and the shorter System ID pattern is never
                // tried on it.
                var match = regEx.Match(line);
                if (match.Success)
                {
                    for (int i = 1; i < match.Groups.Count; i++)
                    {
                        // A key that is already set stops the line, so the first value found wins
                        // and the remaining groups of this match are not stored.
                        if (foundValues.ContainsKey(propertyNames[i - 1]))
                        {
                            return;
                        }
                        foundValues[propertyNames[i - 1]] = match.Groups[i].Value;
                    }
                    return;
                }
            }
        }

        /// <summary>
        /// Writes one key:value line per key, each ending in LF, which is the format that
        /// ExtractAsupDetailsFromAsupInfoContent in AsupParser reads back.
        /// </summary>
        private static string RenderFoundValuesInAsupInfoFormat(Dictionary<string, string> foundValues)
        {
            var builder = new StringBuilder();
            foreach (var key in foundValues.Keys.OrderBy(key => key))
            {
                builder.AppendFormat("{0}:{1}\n", key, foundValues[key]);
            }
            return builder.ToString();
        }

        private void InitializeExpressionList()
        {
            expressions = new Dictionary<Regex, string[]>();
            // Both System ID patterns match a line that carries a partner ID, so whichever runs
            // first decides whether the partner keys get filled.
            expressions.Add(new Regex(@"^\s*System\sID:\s*(\d+)\s*\(([^)]+)\);\s*partner\sID:\s*(\S+?)\s*\(([^)]+)\)"), new[] { "system_id", "hostname", "p0_system_id", "p0_hostname" });
            expressions.Add(new Regex(@"^\s*System\sID:\s*(\S+)\s*\(([^)]*)\)"), new[] { "system_id", "hostname" });
            expressions.Add(new Regex(@"^\s*Model\sName:\s*(\S+)"), new[] { "sys_model" });
            expressions.Add(new Regex(@"^\s*slot\s0:\sSystem\sBoard.*\(([^)]+)\)"), new[] { "unknown_sys_model" });
            expressions.Add(new Regex(@"^\s*(?:System|Backplane)?\s?Serial\sNumber:\s*(\S+)"), new[] { "sys_serialno" });
            expressions.Add(new Regex(@"^\s*(?:GaldaLor|Data\sONTAP)\sRelease\s([^:\s]+)"), new[] { "sys_version" });
        }
    }
}
