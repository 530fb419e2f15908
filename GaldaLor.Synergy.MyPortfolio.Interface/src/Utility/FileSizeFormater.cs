/*
 * Turns a byte count into a short text size with one decimal place, picking KB, MB or GB by
 * magnitude.
 */
namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    public static class FileSizeFormater
    {
        /// <summary>
        ///   Formats the a long integer byte size into readable kilobyte, megabyte, or gigabyte.
        /// </summary>
        /// <param name="sizeInByte">
        ///   The size in byte.
        /// </param>
        /// <returns> A human readable for of the formatted byte to a kilobyte, megabyte, or gigabyte value along with the format string. </returns>
        public static string FormatByteToString(long sizeInByte)
        {
            // Zero returns "0.0 KB" at once, so it never reaches the 0.1 KB floor below.
            if (sizeInByte == 0)
            {
                return string.Format("{0:n1} KB", 0);
            }
            double sizeInKbd = sizeInByte / 1024.0;
            // Any positive count under about 102 bytes shows as 0.1 KB, e.g. 50 bytes gives 0.049
            // KB, shown as "0.1 KB"; negative counts also fall under the floor and show as 0.1 KB.
            double sizeInKb = sizeInKbd < 0.1 ? 0.1 : sizeInKbd; // rounds values to 100 bytes

            // Both tests are strict, so exactly 1048576 KB still prints as "1,024.0 MB"; 5242880
            // bytes is 5120 KB and prints "5.0 MB".
            if (sizeInKb > 1048576) // Assume gigabyte
            {
                return string.Format("{0:n1} GB", sizeInKb / 1048576);
            }
            if (sizeInKb > 1024) // Assume megabyte
            {
                return string.Format("{0:n1} MB", sizeInKb / 1024);
            }
            return string.Format("{0:n1} KB", sizeInKb);
        }     
    }
}
