/*
 * Projects data size under compound yearly growth, and does integer division that rounds up.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic {
    public static class Util {
        public static decimal ApplyAnnualGrowth(decimal dataSize, decimal growthPerYear_Percent, int yearsSincePurchase) {
            if (yearsSincePurchase == 0)
                return dataSize;

            // Example: 1000 at 10% over 2 years gives a factor of 1.1 and 1.1² = 1.21, so the
            // result is 1210.
            var growthFactor = 1 + (Convert.ToDouble(growthPerYear_Percent) / 100);
            var dataSizeGrown = Convert.ToDecimal(Math.Pow(growthFactor, Convert.ToDouble(yearsSincePurchase)));
            return dataSize * dataSizeGrown;
        }

        public static int CeilInt(int x, int y) {
            // Dividing as decimal keeps the fraction: 7 and 2 give 3.5, which rounds up to 4. A y
            // of 0 throws.
            return (int)Math.Ceiling((decimal)x / y);
        }
    }
}
