/*
 * Supplies the euro cost basis, with the same shape as the dollar one: fixed defaults of 0.0705
 * per kWh for power and 11.60 per square metre per month for floor space, plus the "€EUR" display
 * string and the EUR code. The values are fixed at construction, and the private setters stop them
 * changing later.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable]
    public class EuroCostBasis : ICostBasis
    {
        private const CostCurrency CURRENCY= CostCurrency.EUR;
        private const decimal DEFAULTCOST_POWER_PER_KWH= 0.0705m;
        private const decimal DEFAULTCOST_FLOORSPACE_PER_SQUAREMETRE_PER_MONTH = 11.60m;
        private const string CURRENCY_DISPLAY_STR = "€EUR";
        /// <summary>
        /// Copies the constants into the interface properties. For example,
        /// DefaultCostOfFloorSpace_perSquareMetre_perMonth is always 11.60 for this class.
        /// </summary>
        public EuroCostBasis()
        {
            DefaultCostOfFloorSpace_perSquareMetre_perMonth = DEFAULTCOST_FLOORSPACE_PER_SQUAREMETRE_PER_MONTH;
            DefaultCostOfPower_perKwH = DEFAULTCOST_POWER_PER_KWH;
            CurrencyDisplayStr = CURRENCY_DISPLAY_STR;
            Currency = CURRENCY;
        }

        #region ICostBasis Members

        public decimal DefaultCostOfPower_perKwH { get; private set; }

        public decimal DefaultCostOfFloorSpace_perSquareMetre_perMonth { get; private set; }

        public string CurrencyDisplayStr { get; private set; }

        public CostCurrency Currency { get; private set; }

        #endregion
    }
}
