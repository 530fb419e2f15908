/*
 * Base for the vendor scenarios: each subclass constructor sets the display name and the media
 * calculators for each site basis, both settable only by subclasses.
 */
using System;
using System.Collections.Generic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    [Serializable]
    public abstract class VendorBase 
        : IVendor
    {
        public string Name { get; protected set; }
        public Dictionary<SiteBasis, SiteMediaRequirementCalculatorForGenericWorkloads> SiteMediaRequirementCalculators { get; protected set; }

        protected VendorBase()
        {

        }
    }
}
