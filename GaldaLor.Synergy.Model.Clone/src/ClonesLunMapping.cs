/*
 * Copies a LUN mapping's name and address; its LUN and igroup links are resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesLunMapping : Clones
  {
    private LunMapping Source { get { return (LunMapping)this.CloneSource; } }
    private LunMapping Destination { get { return (LunMapping)this.CloneDestination; } }

    public ClonesLunMapping(LunMapping source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Lun = (Lun)this.CloneContext.ResolveCloneParent(Source.Lun);
      Destination.IGroup = (IGroup)this.CloneContext.ResolveCloneParent(Source.IGroup);
    }

    public LunMapping GetResult()
    {
      this.CloneDestination =
        new LunMapping()
        {
          Model = Source.Model,
          Name = Source.Name,
          Address = Source.Address,
        };
      return Destination;
    }
  }
}
