/*
 * Reads a card's type text, such as "SAS Initiator (Quad Port)", with one shared pattern, then
 * turns the two captured words into an InitiatorDetails (SAS, 4). A missing type or text that
 * doesn't fit the pattern gives null.
 */
#region Using Directives

using System;
using System.Text.RegularExpressions;

using static GaldaLor.Synergy.Data.DM;

#endregion

namespace GaldaLor.Synergy.Data
{
	public static class ExtendsSysConfigCardRow
	{
		public static InitiatorDetails GetInitiatorDetails(this SysConfigCardRow cardRow)
		{
			// Checking for null first means the typed type-text property is never read when the
			// column is empty.
			if (cardRow.IsSDS_CardTypeNull())
				return null;

			// The pattern is not anchored, so it may match anywhere inside longer type text.
			Match match = matcher.Match(cardRow.SDS_CardType);

			if (match.Success)
			{
				// Text of the right shape with an unknown word throws from a helper instead of
				// returning null.
				return new InitiatorDetails
				{
					ShelfConnectionType = GetShelfConnectionTypeFromCardTypeConnectionTypeSegment
	                                                                 (match.Groups["connectionType"].Value),
					PortCount = GetPortCountFromCardTypeCountSegment(match.Groups["portCount"].Value),
				};
			}
			else return null;
		}

		private static int GetPortCountFromCardTypeCountSegment(string countSegment)
		{
			// The comparison is exact, so "Dual" gives 2 but any other spelling throws.
			switch (countSegment)
			{
				case "Single" : return 1;
				case "Dual" : return 2;
				case "Quad" : return 4;
				default :
					throw new ArgumentOutOfRangeException("countSegment",
					                                      String.Format("Didn't recognise count segment: {0}", countSegment));
			}
		}

		private static ShelfConnectionType GetShelfConnectionTypeFromCardTypeConnectionTypeSegment(string connectionTypeSegment)
		{
			switch (connectionTypeSegment)
			{
				case "FC" : return ShelfConnectionType.FC;
				case "SAS" :  return ShelfConnectionType.SAS;
				default :
					throw new ArgumentOutOfRangeException("connectionTypeSegment",
					                                      String.Format("Didn't recognise type segment: {0}", connectionTypeSegment));
			}
		}

		/// <summary>
		/// IgnorePatternWhitespace drops the pattern's own spaces and # notes, so real spaces must
		/// be written as \s+.
		/// </summary>
		static Regex matcher = new Regex(@"(?<connectionType>[A-Z]+)        # FC, SAS
                      \s+             # space
                      Initiator       # Initiator
                      \s+             # space
                      \(              # (
                        (?<portCount>\S+)         # Quad, Dual, Single
                        \s+           # space
                        Port          # Port
                      \)              # )
                     ",
		                                 RegexOptions.IgnoreCase | RegexOptions.IgnorePatternWhitespace);
	}
}
