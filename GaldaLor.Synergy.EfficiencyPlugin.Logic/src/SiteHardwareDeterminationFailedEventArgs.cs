/*
 * Event data carrying the SiteHardwareDeterminationException from a failed site hardware
 * determination; the constructor sets it once.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    public class SiteHardwareDeterminationFailedEventArgs : EventArgs
    {
        public SiteHardwareDeterminationFailedEventArgs(
            SiteHardwareDeterminationException ex)
        {
            this.Exception = ex;
        }

        public SiteHardwareDeterminationException Exception
        {
            get;
            private set;
        }
    }
}
