/*
 * Copies a shelf module's model and serial number; its shelf link is set during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesShelfModule : Clones
  {
    private ShelfModule Source { get { return (ShelfModule)this.CloneSource; } }
    private ShelfModule Destination { get { return (ShelfModule)this.CloneDestination; } }

    public ClonesShelfModule(ShelfModule source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Shelf = (Shelf)this.CloneContext.ResolveCloneParent(Source.Shelf);
    }

    public ShelfModule GetResult()
    {
      // A shelf module has no children, so the copy is complete once this returns.
      this.CloneDestination = this.CopyOneShelfModule(this.Source);
      return Destination;
    }

    private ShelfModule CopyOneShelfModule(ShelfModule shelfModule)
    {
      return
        new ShelfModule()
        {
          Model = shelfModule.Model,
          ImportedSerialNumber = shelfModule.ImportedSerialNumber,
        };
    }
  }
}
