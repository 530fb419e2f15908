/*
 * Copies a qtree's name and security style, and clones its LUNs into the same context; its volume
 * link is set during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesQtree : Clones
  {
    private Qtree Source { get { return (Qtree)this.CloneSource; } }
    private Qtree Destination { get { return (Qtree)this.CloneDestination; } }

    public ClonesQtree(Qtree source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Volume = (Volume)this.CloneContext.ResolveCloneParent(Source.Volume);
    }

    public Qtree GetResult()
    {
      this.CloneDestination = this.CopyOneQtree(Source);
      // The LUNs are registered in the context, so their qtree links resolve to this copy when the
      // tree is wired.
      foreach (Lun lunN in Source.Luns)
      {
        lunN.Clone(this.CloneContext);
      }
      return Destination;
    }

    private Qtree CopyOneQtree(Qtree qtree)
    {
      return
        new Qtree()
        {
          Model = qtree.Model,
          Name = qtree.Name,
          SecurityStyle = qtree.SecurityStyle,
        };
    }
  }
}
