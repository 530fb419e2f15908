/*
 * Copies a controller's settings, licenses, options and onboard port configuration, then clones
 * its cards, aggregates, volumes, igroups and owned drives into the shared context. The
 * storage-system link is resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesController : Clones
  {
    private Controller Source                    { get { return (Controller)this.CloneSource; } }
    private Controller Destination { get { return (Controller)this.CloneDestination; } }

    public ClonesController(Controller source, CloneContext context = null) : base(source, context)
    {
    }

    public Controller GetResult()
    {
      this.CloneDestination = this.CopyOneController(this.Source);
      foreach (Card cardN in Source.Cards)
      {
        cardN.Clone(this.CloneContext);
      }

      // Aggregates are cloned before the controller's own Volumes list, so volumes inside
      // aggregates are already registered when that list is walked.
      foreach (Aggregate aggregateN in Source.Aggregates)
      {
        aggregateN.Clone(this.CloneContext);
      }

      foreach (Volume volumeN in Source.Volumes)
      {
        volumeN.Clone(this.CloneContext);
      }

      foreach (IGroup igroupN in Source.IGroups)
      {
        igroupN.Clone(this.CloneContext);
      }

      // Owned drives may already have been copied through RAID groups of the aggregates; those are
      // returned from the context rather than copied again.
      foreach (Drive driveN in Source.OwnedDrives)
      {
        driveN.Clone(this.CloneContext);
      }

      return Destination;
    }

    private Controller CopyOneController(Controller sourceController)
    {
      Controller controllerResult =
        new Controller()
        {
          Model = sourceController.Model,
          Name = sourceController.Name,
          ImportedSerialNumber = sourceController.ImportedSerialNumber,
          ImportedSystemID = sourceController.ImportedSystemID,
        };
      // Licenses, options and port configuration are copied into the new controller's own objects.
      controllerResult.Licenses.Inhale( sourceController.Licenses );
      controllerResult.Options.Inhale(sourceController.Options);
      controllerResult.OnboardPortConfiguration.Inhale(sourceController.OnboardPortConfiguration);
      return controllerResult;
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.StorageSystem = (StorageSystem)this.CloneContext.ResolveCloneParent(Source.StorageSystem);
    }
  }
}
