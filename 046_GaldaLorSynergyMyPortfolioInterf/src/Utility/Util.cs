/*
 * Removes a numeric "(n)" suffix and everything after it from a name, leaving other names
 * unchanged. For example, "Plan (2)" gives "Plan ", with the space kept.
 */
using System;
using System.Collections.Generic;


namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public class Util
    {
        public static String GetIndex(String name)
        {
            int startIndex = name.LastIndexOf("(");
            int endIndex = name.LastIndexOf(")");


            // The "(" must not be the first character and must come before the last ")".
            if (startIndex > 0 && endIndex > startIndex)
            {
                String strNumber = name.Trim().Substring(startIndex + 1, (endIndex - 1 - startIndex));
                if (!String.IsNullOrEmpty(strNumber))
                {
                    try
                    {
                        // The parsed number is thrown away, because parsing only checks the text.
                        // If parsing fails, the catch leaves the name untouched.
                        Int32.Parse(strNumber);
                        name = name.Remove(startIndex, name.Length - startIndex);
                    }
                    catch
                    {
                    }
                }
            }

            return name;
        }

       
    }
}
