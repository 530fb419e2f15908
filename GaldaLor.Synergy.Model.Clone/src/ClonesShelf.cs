/*
 * Copies a shelf with its settings, then clones its shelf modules and drives into the same
 * context. The shelf's storage-system link is set only during the wiring pass.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesShelf : Clones
  {
    private Shelf Source { get { return (Shelf)this.CloneSource; } }
    private Shelf Destination { get { return (Shelf)this.CloneDestination; } }

    public ClonesShelf(Shelf source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.StorageSystem = (StorageSystem)this.CloneContext.ResolveCloneParent(Source.StorageSystem);
    }

    public Shelf GetResult()
    {
      // CloneDestination must be set before the children are cloned, so GetResult can return it
      // afterwards.
      this.CloneDestination = this.CopyOneShelf(this.Source);

      foreach (ShelfModule moduleN in Source.ShelfModules)
      {
        moduleN.Clone(this.CloneContext);
      }

      foreach (Drive driveN in Source.Drives)
      {
        // A drive already copied through a controller's owned drives is not copied again; the
        // context returns the existing copy.
        driveN.Clone(this.CloneContext);
      }
      return Destination;
    }

    private Shelf CopyOneShelf(Shelf shelf)
    {
      return
        new Shelf()
        {
          Model                    =  shelf.Model                  ,
          ShelfModelIfKnown        =  shelf.ShelfModelIfKnown      ,
          DM_ShelfId               =  shelf.DM_ShelfId             ,
          ImportedModelIdentifier  =  shelf.ImportedModelIdentifier,
          ImportedLocation         =  shelf.ImportedLocation       ,
          ImportedModuleIdentifier =  shelf.ImportedModuleIdentifier,
          ImportedSerialNumber     =  shelf.ImportedSerialNumber   ,
          ImportedFirmwareVersion  =  shelf.ImportedFirmwareVersion,
          DriveSlotCount           =  shelf.DriveSlotCount         ,
          ImportedChannel          =  shelf.ImportedChannel        ,
          IsEmbedded               =  shelf.IsEmbedded             ,
        };
    }
  }
}
