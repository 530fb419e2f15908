/*
 * Copies an aggregate's settings, options and status, then clones its RAID groups and volumes into
 * the same context; its controller link is resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesAggregate : Clones
  {
    private Aggregate Source { get { return (Aggregate)this.CloneSource; } }
    private Aggregate Destination { get { return (Aggregate)this.CloneDestination; } }

    public ClonesAggregate(Aggregate source, CloneContext context = null)
      : base(source, context)
    {
    }

    public Aggregate GetResult()
    {
      this.CloneDestination = this.CopyOneAggregate(this.Source);

      foreach (RaidGroup rgN in Source.RaidGroups)
      {
        // Each RAID group in turn clones its drives, so drives are registered here before any
        // shelf that holds them is reached.
        rgN.Clone(this.CloneContext);
      }

      foreach (Volume volumeN in Source.Volumes)
      {
        // A volume reached again from its controller's Volumes list is found already cloned and is
        // not copied twice.
        volumeN.Clone(this.CloneContext);
      }

      return Destination;
    }

    private Aggregate CopyOneAggregate(Aggregate aggregate)
    {
      Aggregate aggregateResult =
        new Aggregate()
        {
          Model      = aggregate.Model    ,
          Name       = aggregate.Name     ,
          SnapReserve = aggregate.SnapReserve,
          SnapSched   = aggregate.SnapSched  ,
        };
      // Options and status are copied into the new aggregate's own objects rather than sharing the
      // originals.
      aggregateResult.Options.Inhale( aggregate.Options );
      aggregateResult.Status.Inhale( aggregate.Status  );

      return aggregateResult;
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Controller = (Controller)this.CloneContext.ResolveCloneParent(Source.Controller);
    }
  }
}
