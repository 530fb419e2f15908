/*
 * Builds a short name:value text from SYSCONFIG-A content by matching each trimmed line against a
 * fixed set of patterns, each bound to the names of its capture groups. The constructor stores the
 * text and builds the patterns, and the AsupInfo property parses once on first read and caches the
 * result. Found values are written sorted by name, one per line.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Text;
using System.Text.RegularExpressions;
using System.Linq;
namespace Synergy.AsupFetch
{
    public class BuildsSyntheticAsupInfoSection
    {
        private String sysConfigAContent;
        private String asupInfoSection;
        /// <summary>
        /// Maps each pattern to the names of its capture groups in order, so group 1 takes the
        /// first name, group 2 the second, and so on.
        /// </summary>
        private Dictionary<Regex, String[]> expressions;
        
        public BuildsSyntheticAsupInfoSection( String sysConfigAContent)
        {
            this.sysConfigAContent = sysConfigAContent;
            InitializeExpressionList();
        }

        public String AsupInfo {
            get {
                // Parsed lazily and kept, so later reads return the same string without parsing
                // again.
                if (asupInfoSection == null) {
                    asupInfoSection = BuildSyntheticAsupInfoSection();
                }
                return asupInfoSection;
            }
        }
        
        private String BuildSyntheticAsupInfoSection()
        {
            Dictionary<String, String> foundValues = new Dictionary<string, string>();
            
            using (StringReader sysconfigReader = new StringReader(sysConfigAContent)) {
                int numberOfExpectedResults = expressions.Values.SelectMany(names => names).Distinct().Count();
                // Reading ends at the end of the text or once every name is found, less the partner
                // names when the System ID line names no partner.
                while (foundValues.Count < numberOfExpectedResults
                    - (foundValues.ContainsKey("system_id") && !foundValues.ContainsKey("p0_system_id") ? 2 : 0)) {
                    String line = sysconfigReader.ReadLine();
                    if (line == null) {
                        break;
                    }
                    line = line.Trim();
                    FindValuesInLineUsingExpressions(foundValues, line);
                }
            }
            
            return RenderFoundValuesInAsupInfoFormat(foundValues);
        }

        private void FindValuesInLineUsingExpressions(Dictionary<string, string> foundValues, string line)
        {
            // Only the first pattern that matches a line is used, and the return keeps later
            // patterns from adding values for that line.
            foreach (Regex expr in expressions.Keys) {
                Match m = expr.Match(line);
                if (m.Success) {
                    String[] names = expressions[expr];
                    for (int i = 1; i < m.Groups.Count; i++) {
                        // Dictionary.Add throws if the name is already present, so each name may
                        // come from one line only.
                        foundValues.Add(names[i - 1], m.Groups[i].Value);
                    }
                    return;
                }
            }
        }

        private static String RenderFoundValuesInAsupInfoFormat(Dictionary<string, string> foundValues)
        {
            StringBuilder sb = new StringBuilder();
            foreach (string key in foundValues.Keys.OrderBy(key => key)) {
                // Keys are written in ascending order, each as the name, a colon, the value and a
                // newline, for example sys_model:X.
                sb.AppendFormat("{0}:{1}\n", key, foundValues[key]);
            }
            return sb.ToString();
        }

        private void InitializeExpressionList()
        {
            expressions = new Dictionary<Regex, string[]>();
            expressions.Add(
                new Regex(@"^\s*System ID:\s*(\S+?)\s*\((.+?)\);\s*partner ID:\s*(\S+?)\s*\((.+?)\)"),
                new String[] { "system_id", "hostname", "p0_system_id", "p0_hostname" }
            );
            // The $ after the closing parenthesis means a line that also carries a partner ID
            // never matches here, so that line cannot add system_id a second time.
            expressions.Add(
                new Regex(@"^\s*System ID:\s*(\S+?)\s*\((.+?)\)\s*$"),
                new String[] { "system_id", "hostname" }
            );
            
            // The capture (.+) is greedy, so the model value takes the rest of the line.
            expressions.Add(
                new Regex(@"^\s*Model Name:\s*(.+)\s*"),
                new String[] { "sys_model" }
            );
            
            expressions.Add(
                new Regex(@"^\s*System Serial Number:\s*(\S.+?)\s+"),
                new String[] { "sys_serialno"}
            );
            
            expressions.Add(
                new Regex(@"^\s*GaldaLor Release (.+?):"),
                new String[] { "sys_version"}
            );
        }
    }
}
