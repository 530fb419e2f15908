/*
 * Removes a numeric "(n)" suffix and everything after it from a name, leaving other names
 * unchanged. For example, "Plan (2)" gives "Plan ", with the space kept. TryFindParent finds an
 * element's nearest ancestor of a type.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Media;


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
                String strNumber = name.Substring(startIndex + 1, (endIndex - 1 - startIndex));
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

        /// <summary>
        /// The nearest ancestor of the given type in the visual tree, or null when there is none.
        /// </summary>
        public static T TryFindParent<T>(DependencyObject child) where T : DependencyObject
        {
            DependencyObject parent = child == null ? null : VisualTreeHelper.GetParent(child);
            while (parent != null && !(parent is T))
            {
                parent = VisualTreeHelper.GetParent(parent);
            }
            return parent as T;
        }

       
    }
}
