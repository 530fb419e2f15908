/*
 * Vendor scenario named "GaldaLor", whose site media calculators come from a new
 * GaldaLorMediaDeriver.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable]
    public class GaldaLorVendor
        : VendorBase
        , IVendor
    {
        public GaldaLorVendor()
        {
            Name = "GaldaLor";
            SiteMediaRequirementCalculators = new GaldaLorMediaDeriver().SiteMediaRequirementCalculators;
        }
    }
}
