/*
 * Copies a volume's settings and its option, status, autosize and snapshot-autodelete groups, then
 * clones its qtrees and LUNs into the same context. Its aggregate and controller links are
 * resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesVolume : Clones
  {
    private Volume Source { get { return (Volume)this.CloneSource; } }
    private Volume Destination { get { return (Volume)this.CloneDestination; } }

    public ClonesVolume(Volume source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Aggregate = (Aggregate)this.CloneContext.ResolveCloneParent(Source.Aggregate);
      // The two links are resolved independently: cloning a controller copies both, while cloning
      // one aggregate leaves the controller on the original.
      Destination.Controller = (Controller)this.CloneContext.ResolveCloneParent(Source.Controller);
    }

    public Volume GetResult()
    {
      this.CloneDestination = this.CopyOneVolume(Source);
      foreach (Qtree qtreeN in Source.Qtrees)
      {
        qtreeN.Clone(this.CloneContext);
      }

      // A LUN reached here and again through a qtree is copied only once, because of the context's
      // already-cloned check.
      foreach (Lun lunN in Source.Luns)
      {
        lunN.Clone(this.CloneContext);
      }
      return Destination;
    }

    private Volume CopyOneVolume(Volume volume)
    {
      Volume volumeResult =
        new Volume()
        {
          Model = volume.Model,
          Name = volume.Name,
          ProvisionedSize_Bytes = volume.ProvisionedSize_Bytes,
          SecurityStyle = volume.SecurityStyle,
          SnapSched = volume.SnapSched,
          SnapReserve_Pct = volume.SnapReserve_Pct,
        };
      // Each settings group is filled from the source's group instead of being shared.
      volumeResult.Options.Inhale(volume.Options);
      volumeResult.Status.Inhale(volume.Status);
      volumeResult.VolAutoSizeSettings.Inhale(volume.VolAutoSizeSettings);
      volumeResult.SnapshotAutoDeleteSettings.Inhale(volume.SnapshotAutoDeleteSettings);

      return volumeResult;
    }
  }
}
