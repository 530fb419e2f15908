/*
 * Base of work that can be stopped part way: TellsMeWhetherToCancel is asked between steps, and
 * when it is not set the work runs to its end.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
    public class WantsToKnowWhetherToCancel
    {
        public Func<bool> TellsMeWhetherToCancel { get; set; }

        protected bool WeShouldCancel()
        {
            return TellsMeWhetherToCancel != null && TellsMeWhetherToCancel();
        }
    }
}
