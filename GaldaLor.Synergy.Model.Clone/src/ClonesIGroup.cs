/*
 * Copies an igroup's name, protocol, OS type and member list, and clones its LUN mappings into the
 * same context; its controller link is resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesIGroup : Clones
  {
    private IGroup Source { get { return (IGroup)this.CloneSource; } }
    private IGroup Destination { get { return (IGroup)this.CloneDestination; } }

    public ClonesIGroup(IGroup source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Controller = (Controller)this.CloneContext.ResolveCloneParent(Source.Controller);
    }

    public IGroup GetResult()
    {
      this.CloneDestination =
        new IGroup()
        {
          Model = Source.Model,
          Name = Source.Name,
          Protocol = Source.Protocol,
          OSType = Source.OSType,
          SpaceDelimitedMemberList = Source.SpaceDelimitedMemberList,
        };
      // A mapping reached here and again through its LUN is copied only once.
      foreach (LunMapping lunMappingN in Source.LunMappings)
      {
        lunMappingN.Clone(this.CloneContext);
      }
      return Destination;
    }
  }
}
