/*
 * Supplies the US-dollar cost basis: fixed default prices for power per kWh and for floor space
 * per square metre per month, a display string and the USD currency code. All values are set once
 * in the constructor and cannot change afterwards, because the setters are private.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Marked Serializable so the cost basis can be serialized along with the objects that hold it.
    /// </summary>
    [Serializable]
    public class DollarCostBasis : ICostBasis
    {
        private const CostCurrency CURRENCY= CostCurrency.USD;
        private const decimal DEFAULTCOST_POWER_PER_KWH= 0.1013m;
        private const decimal DEFAULTCOST_FLOORSPACE_PER_SQUAREMETRE_PER_MONTH = 16.67m;
        private const string CURRENCY_DISPLAY_STR = "$USD";
        /// <summary>
        /// Copies the constants into the interface properties. For example,
        /// DefaultCostOfPower_perKwH is always 0.1013 for this class.
        /// </summary>
        public DollarCostBasis()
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
