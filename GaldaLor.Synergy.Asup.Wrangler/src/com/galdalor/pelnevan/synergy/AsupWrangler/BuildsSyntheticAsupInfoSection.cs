/*
 * Scans a system configuration listing line by line and pulls out system and partner identity,
 * model, serial number and release using a fixed table of regular expressions. The captured values
 * are then rendered as key:value lines sorted by key. AsupInfo builds the text on first read and
 * keeps it, so the listing is parsed at most once per instance.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
	/// <summary>
	/// Constructs an ASUP_INFO_SECTION near-equivalent
	/// from sysconfig-a. This is a stop-gap measure for
	/// synprop 2750, and can probably be removed once the
	/// new ASUP_INFO_SECTION gets pulled
	/// </summary>
	public class BuildsSyntheticAsupInfoSection
	{
		string sysConfigAContent;
		string asupInfoSection;
		/// <summary>
		/// Each pattern maps to the output keys for its capture groups, in group order.
		/// </summary>
		Dictionary<Regex, string[]> expressions;

		/// <param name="sysConfigAContent"></param>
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
			string line;


			using (var sr = new StringReader(sysConfigAContent))
			{
				// The loop compares the number of stored keys with the number of distinct keys the
				// patterns can store, less the partner keys when the System ID line names no partner.
				int answerCount = expressions.Values.SelectMany(keys => keys).Distinct().Count();

				while (foundValues.Count < answerCount
					- (foundValues.ContainsKey("system_id") && !foundValues.ContainsKey("p0_system_id") ? 2 : 0))
				{
					line = sr.ReadLine();

					if (line == null)
						break;

					line = line.Trim();

					FindValuesInLineUsingExpressions(foundValues, line);
				}
			}

			return RenderFoundValuesInAsupInfoFormat(foundValues);
		}

		private void FindValuesInLineUsingExpressions
			(Dictionary<string, string> foundValues, string line)
		{
			Match matcher;
			String[] saveTargets;

			foreach (var expression in expressions.Keys)
			{
				matcher = expression.Match(line);

				if (matcher.Success)
				{
					saveTargets = expressions[expression];

					// Group 0 is the whole match, so capture group n is stored under entry n-1 of
					// the pattern's key list.
					for (int index = 1; index < matcher.Groups.Count; index++)
					{
						// Add throws if a key is captured twice, for example when a second System
						// ID line appears before the scan stops.
						foundValues.Add(saveTargets[index - 1], matcher.Groups[index].Value);
					}
					// The loop returns after the first pattern that matches, so one line never
					// fills keys from two patterns.
					return;
				}
			}
		}

		private static string RenderFoundValuesInAsupInfoFormat(Dictionary<string, string> foundValues)
		{
			var buff = new StringBuilder();

			foreach (var key in foundValues.Keys.OrderBy(key => key))
			{
				// Each entry ends with a newline, for example "sys_model:X" on its own line.
				buff.AppendFormat("{0}:{1}\n", key, foundValues[key]);
			}

			return buff.ToString();
		}

		private void InitializeExpressionList()
		{
			this.expressions = new Dictionary<Regex, string[]>();

			expressions.Add(
				new Regex("^\\s*System ID:\\s*(\\S+?)\\s*\\((.+?)\\);\\s*partner ID:\\s*(\\S+?)\\s*\\((.+?)\\)"),
				new string[] { "system_id", "hostname", "p0_system_id", "p0_hostname" });

			expressions.Add(
				new Regex("^\\s*System ID:\\s*(\\S+?)\\s*\\((.+?)\\)\\s*$"),
				new string[] { "system_id", "hostname" });

			expressions.Add(
				new Regex("^\\s*Model Name:\\s*(.+)\\s*"),
				new string[] { "sys_model" });

			expressions.Add(
				 new Regex("^\\s*System Serial Number:\\s*(\\S.+?)\\s+"),
				 new string[] { "sys_serialno" });

			expressions.Add(
				 new Regex("^\\s*GaldaLor Release (.+?):"),
				 new string[] { "sys_version" });




		}
	}
}
