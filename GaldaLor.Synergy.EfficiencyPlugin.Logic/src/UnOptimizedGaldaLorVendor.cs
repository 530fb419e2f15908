/*
 * Vendor scenario named "GaldaLor (un-opt)", whose site media calculators come from a new
 * UnOptimizedGaldaLorMediaDeriver.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable]
    public class UnOptimizedGaldaLorVendor
        : VendorBase
        , IVendor
    {
        public UnOptimizedGaldaLorVendor()
        {
            Name = "GaldaLor (un-opt)";
            SiteMediaRequirementCalculators = new UnOptimizedGaldaLorMediaDeriver().SiteMediaRequirementCalculators;
        }
    }
}
