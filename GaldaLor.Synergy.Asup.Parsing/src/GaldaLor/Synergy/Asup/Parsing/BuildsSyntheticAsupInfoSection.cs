/*
 * Rebuilds identity details from SYSCONFIG-A configuration text when a report lacks them. Each
 * trimmed line is tried against a table of patterns mapped to key names, and the first value found
 * for a key is kept. Missing model and version values get fallbacks, and the result is rendered as
 * sorted "key:value" lines for the asup_info readers.
 */
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using System.Linq;
using System.Collections.Generic;
using GaldaLor.Synergy.Asup.Parsing.Expressions;

namespace GaldaLor.Synergy.Asup.Parsing
{
    public class BuildsSyntheticAsupInfoSection
    {
        private string asupInfoSection;
        private Dictionary<Regex, string[]> expressions;
        private string sysConfigAContent;

        public BuildsSyntheticAsupInfoSection(string sysConfigAContent)
        {
            this.sysConfigAContent = sysConfigAContent;
            InitializeExpressionList();
        }

        public string AsupInfo
        {
            get
            {
                // The result is cached after the first build, so the text is scanned at most once
                // per instance.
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
            using (var reader = new StringReader(this.sysConfigAContent))
            {
                while (true)
                {
                    string line = reader.ReadLine();
                    if (line == null)
                    {
                        break;
                    }

                    line = line.Trim();
                    FindValuesInLineUsingExpressions(foundValues, line);
                }
            }
            // The version fallback runs before the model fallback, so it compares against a model
            // read from the text, never against an "unknown_" value.
            CreateUnknownSysVersionKeyForSC200ModelIfNotFound(foundValues);
            CreateSysModelKeyIfNotFound(foundValues);
            return RenderFoundValuesInAsupInfoFormat(foundValues);
        }

        private void CreateUnknownSysVersionKeyForSC200ModelIfNotFound(Dictionary<string, string> foundValues)
        {
            if (!foundValues.ContainsKey("sys_version") && foundValues.ContainsKey("sys_model") && foundValues["sys_model"] == "SC200")
            {
                foundValues.Add("sys_version", "unknown");
            }
        }

        private void CreateSysModelKeyIfNotFound(Dictionary<string, string> foundValues)
        {
            // When no model line matched, the value from the unknown-model pattern gets a prefix,
            // e.g. X becomes unknown_X. The helper key is always removed, so it never appears in
            // the output.
            if (!foundValues.ContainsKey("sys_model") && foundValues.ContainsKey("unknown_sys_model"))
            {
                foundValues.Add("sys_model", "unknown_" + foundValues["unknown_sys_model"]);
            }
            foundValues.Remove("unknown_sys_model");
        }

        private void FindValuesInLineUsingExpressions(Dictionary<string, string> foundValues, string line)
        {
            // This exact placeholder serial line is skipped so it cannot become sys_serialno.
            if (line.Equals("System Serial Number: ASUP_WEEKLY"))
            {
                return;
            }

            foreach (var expression in this.expressions.Keys)
            {
                var keys = this.expressions[expression];
                // Once a serial number is recorded, the serial pattern is skipped, so the first
                // serial found is kept and the later patterns are still tried.
                if (foundValues.ContainsKey("sys_serialno") && keys[0] == "sys_serialno")
                {
                    continue;
                }

                var match = expression.Match(line);
                if (match.Success)
                {
                    // Group 0 is the whole match, so capture group i is stored under keys[i - 1];
                    // each key array must list names in the pattern's group order.
                    for (int ii = 1; ii < match.Groups.Count; ii++)
                    {
                        // Existing values are never overwritten: a later matching line stops at
                        // the first key that is already present.
                        if (foundValues.ContainsKey(keys[ii - 1]))
                        {
                            return;
                        }
                        foundValues[keys[ii - 1]] = match.Groups[ii].Value;
                    }
                    return;
                }
            }
        }

        static string RenderFoundValuesInAsupInfoFormat(Dictionary<string, string> foundValues)
        {
            var buffer = new StringBuilder();
            // Sorting by key gives stable output. For example, hostname f1 and system_id 42 render
            // as "hostname:f1\nsystem_id:42\n", the one-colon-per-line form that the parser splits
            // back apart.
            foreach (var key in foundValues.Keys.OrderBy(key => key))
            {
                buffer.AppendFormat("{0}:{1}\n", key, foundValues[key]);
            }
            return buffer.ToString();
        }

        private void InitializeExpressionList()
        {
            this.expressions = new Dictionary<Regex, string[]>();
            expressions.Add(SyntheticAsupInfo.LookForSystemIdWithPartnerDetails, new[] { "system_id", "hostname", "p0_system_id", "p0_hostname" });
            expressions.Add(SyntheticAsupInfo.LookForSystemIdOnly, new[] { "system_id", "hostname" });
            expressions.Add(SyntheticAsupInfo.LookForModelName, new[] { "sys_model" });
            expressions.Add(SyntheticAsupInfo.LookForUnknownSystemModel, new[] { "unknown_sys_model" });
            expressions.Add(SyntheticAsupInfo.LookForSystemSerialNo, new[] { "sys_serialno" });
            expressions.Add(SyntheticAsupInfo.LookForSystemVersion, new[] { "sys_version" });
        }
    }
}
