/*
 * Turns each site of the allocator into a site solution that receives the model hint. The iterator
 * is lazy, so a solution is built only as the caller enumerates, and built again on each new
 * enumeration.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Data;
using GaldaLor.Synergy.CommonMath;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// A mechanism for translating the generic synergy solution into GaldaLor specific hardware
    /// </summary>
    public class GaldaLorSolutionFactory : IDeterminesSiteHardware
    {
        public IEnumerable<ISiteHardware> DetermineSiteHardwareToMeetCapacityRequirements(SiteAndPoolAllocator allocator, GetsModelHint modelHinter)
        {
            foreach (var site in allocator.Sites)
            {
                yield return new GaldaLorSiteSolution(site, modelHinter);
            }
        }
    }
}
