/*
 * Holds the aggregate plan as one entry per controller, in controller-index order, as
 * DetermineInitialDriveCounts builds it; the list passed in is stored by reference.
 */
using System.Collections.Generic;

namespace GaldaLor.Synergy.CommonMath.RAID
{
  public class StorageSystemAggregateCreationInformation
  {
    public StorageSystemAggregateCreationInformation(List<ControllerAggregateCreationInformation> controllerAggregateCreationInformation)
    {
      ControllerAggregateCreationInformation = controllerAggregateCreationInformation;
    }
    public List<ControllerAggregateCreationInformation> ControllerAggregateCreationInformation { get; private set; }
  }
}
