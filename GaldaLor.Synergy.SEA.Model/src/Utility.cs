/*
 * Two stateless string helpers: one builds a comma-separated list that skips exact repeats, and
 * one maps a three-letter month abbreviation to its number.
 */
using System;
using System.Linq;

namespace GaldaLor.Synergy.SEA.Model
{
    public static class Utility
    {
        /// <summary>
        /// Splits mainString on ", " and appends value only if no piece matches it exactly and
        /// case-sensitively. For example, "FC, NFS" plus "NFS" is returned unchanged, while plus
        /// "iSCSI" gives "FC, NFS, iSCSI". A null or empty mainString returns value as it is.
        /// </summary>
        public static string AppendValueToString(string mainString, string value)
        {
            if (String.IsNullOrEmpty(mainString))
            {
                return value;
            }
            else
            {
                if (!mainString.Split(new[] { ", " }, StringSplitOptions.None).Contains(value))
                {
                    return mainString + ", " + value;
                }
                else
                {
                    return mainString;
                }
            }
        }

        /// <summary>
        /// Matching is exact and case-sensitive, so "jan", "January" and null all fall to the
        /// default and return 0.
        /// </summary>
        public static int MonthIndexByName(string monthName)
        {
            switch (monthName)
            {
                case "Jan": return 1;
                case "Feb": return 2;
                case "Mar": return 3;
                case "Apr": return 4;
                case "May": return 5;
                case "Jun": return 6;
                case "Jul": return 7;
                case "Aug": return 8;
                case "Sep": return 9;
                case "Oct": return 10;
                case "Nov": return 11;
                case "Dec": return 12;
                default: return 0;
            }
        }
    }
}
