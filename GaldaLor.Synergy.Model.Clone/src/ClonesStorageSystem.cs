/*
 * Copies a storage system and attaches the copy to a scenario model, then clones its controllers,
 * shelves and all drives into the shared context, so the whole system is rebuilt beneath the new
 * copy.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesStorageSystem : Clones
  {
    StorageSystem Source { get { return (StorageSystem)CloneSource; } }
    StorageSystem Destination { get { return (StorageSystem)CloneDestination; } }
    /// <summary>
    /// The scenario model the copy belongs to, either passed in or taken from the source.
    /// </summary>
    ScenarioModel model;

    public ClonesStorageSystem(StorageSystem source, CloneContext context = null, ScenarioModel clonesScenarioModel = null) : base(source, context)
    {
      // With no model supplied, the copy joins the same scenario model as the source.
      model = (clonesScenarioModel != null) ? clonesScenarioModel : (ScenarioModel)source.Model;
    }

    /// <summary>
    /// Empty because a storage system is the top of the copied tree and has no container link to
    /// rewire.
    /// </summary>
    internal override void Wire()
    {
    }

    public StorageSystem GetResult()
    {
      CloneDestination = CopyOneStorageSystem(this.Source);
      Destination.Model = model;
      // Controllers go first, so drives owned through aggregates and RAID groups are registered
      // before the shelves and the AllDrives list reach them.
      foreach (Controller controllerN in Source.Controllers)
      {
        controllerN.Clone(this.CloneContext);
      }

      foreach (Shelf shelfN in Source.Shelves)
      {
        shelfN.Clone(this.CloneContext);
      }

      foreach (Drive driveN in Source.AllDrives)
      {
        // Catches any drive not reached through a controller or shelf; drives already copied are
        // returned from the context.
        driveN.Clone(this.CloneContext);
      }

      return Destination;
    }

    private StorageSystem CopyOneStorageSystem(StorageSystem sourceStorageSystem)
    {
      // Create the clone with references to everything except subsidiary things.  Nothing needs to be set since the entire storage-system is copied.
      return
        new StorageSystem( )
        {
          Model = model,
          DM_OSId                   = sourceStorageSystem.DM_OSId,
          DM_PlatformModelId        = sourceStorageSystem.DM_PlatformModelId,
          ImportedModel             = sourceStorageSystem.ImportedModel,
          ImportedOperatingSystemVersion = sourceStorageSystem.ImportedOperatingSystemVersion,
          BoundPlatformIfKnown      = sourceStorageSystem.BoundPlatformIfKnown, 
          IsImported                = sourceStorageSystem.IsImported, 
        };
    }
  }
}
