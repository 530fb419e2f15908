/*
 * Groups one controller's planned aggregates with a separate spare count. The list is kept by
 * reference, so later changes to the caller's list show up here.
 */
using System.Collections.Generic;

namespace GaldaLor.Synergy.CommonMath.RAID
{
    public class ControllerAggregateCreationInformation
    {
        public ControllerAggregateCreationInformation(List<SingleAggregateCreationInformation> aggregates, int spares)
        {
            Aggregates = aggregates;
            Spares = spares;
        }

        public List<SingleAggregateCreationInformation> Aggregates { get; private set; }

        public int Spares { get; private set; }
    }
}
