/*
 * Offers a shared date format and a check for non-digit characters.
 */
using System.Text.RegularExpressions;

namespace BRANOVEL.BML
{
    public class Common
    {
        public static string DATE_FORMAT = "MM/dd/yyyy";

        public static bool IsNumericValue(string value)
        {

            Regex r = new Regex("[^0-9]+");
            // "12a" gives true; "123" and "" give false.
            return r.IsMatch(value);

        }
    }
}
