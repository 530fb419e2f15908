/*
 * Copies a RAID group's name, plex and group numbers, and clones its drives into the same context.
 * Its aggregate link is resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesRaidGroup : Clones
  {
    private RaidGroup Source { get { return (RaidGroup)this.CloneSource; } }
    private RaidGroup Destination { get { return (RaidGroup)this.CloneDestination; } }

    public ClonesRaidGroup(RaidGroup source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Aggregate = (Aggregate)this.CloneContext.ResolveCloneParent(Source.Aggregate);
    }

    public RaidGroup GetResult()
    {
      this.CloneDestination = this.CopyOneRaidGroup(this.Source);
      return Destination;
    }

    private RaidGroup CopyOneRaidGroup(RaidGroup raidGroup)
    {
      RaidGroup raidGroupResult =
        new RaidGroup()
        {
          Model = raidGroup.Model,
          Name = raidGroup.Name,
          PlexNumber = raidGroup.PlexNumber,
          RaidGroupNumber = raidGroup.RaidGroupNumber,
        };

      // These drives are cloned before this RAID group is registered or has its CloneDestination
      // set; that is harmless because drive links are only resolved in the later wiring pass.
      foreach (Drive driveN in raidGroup.Drives)
      {
        driveN.Clone(this.CloneContext);
      }

      return raidGroupResult;
    }
  }
}
