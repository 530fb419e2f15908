/*
 * Deep copying runs in two passes over one shared CloneContext. First, each type-specific cloner
 * copies its object's own settings and asks each child to clone itself into the same context,
 * which records every original next to the cloner that copied it. Then, once the whole tree
 * exists, CloneContext.Wire calls every cloner's Wire, which points each copy's container links at
 * the copies of the original's containers. The already-cloned lookup makes an object reachable
 * from two parents, such as a drive in both a shelf and a RAID group, get copied exactly once.
 */
using System.Collections.Generic;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  /// <summary>
  /// Base class for logic that gets called from Extensions classes to 
  /// clone parts of model.
  /// </summary>
  public abstract class Clones
  {
    /// <summary>
    /// This cloned object has been created. Configure any cross links.
    /// </summary>
    internal abstract void Wire();

    /// <summary>
    /// The original being copied; each derived cloner reads it through a private Source property
    /// cast to its own type.
    /// </summary>
    protected BelongsToScenario CloneSource { get; set; }
    /// <summary>
    /// Passed down to every child clone so that all cloners of one tree register in, and later
    /// resolve links through, the same map.
    /// </summary>
    protected CloneContext CloneContext { get; set; }
    /// <summary>
    /// Result or Destination of this cloning process.  Do not call this on items in the context until the whole tree is built.
    /// </summary>
    public BelongsToScenario CloneDestination { get; set; }

    public Clones(BelongsToScenario source, CloneContext context)
    {
      CloneSource = source;
      // A null context gets a fresh, empty one, so a cloner built alone still has a map, though
      // nothing else shares it.
      CloneContext = (context != null) ? context : new CloneContext();
    }
  }

  /// <summary>
  /// Maintains context while cloning a 'tree' of objects.  This is needed to clone cross link objects,
  /// the parent of those objects is set here.
  /// </summary>
  public class CloneContext
  {
    /// <summary>
    /// Keyed by original object, valued by the cloner rather than the copy, so Wire can later be
    /// run on every cloner and the copy read through CloneDestination.
    /// </summary>
    private Dictionary<BelongsToScenario, Clones> clonedObjects;

    public CloneContext()
    {
      clonedObjects = new Dictionary<BelongsToScenario, Clones>();
    }

    public bool CheckAlreadyCloned(BelongsToScenario source)
    {
      // A null source counts as not cloned.
      return source != null ? clonedObjects.ContainsKey(source) : false;
    }

    public BelongsToScenario GetClonedObject(BelongsToScenario source)
    {
      // Returns null both for a null source and for an object that was not copied in this context.
      return ((source != null) && clonedObjects.ContainsKey(source)) ? clonedObjects[source].CloneDestination : null;
    }

    public BelongsToScenario ResolveCloneParent(BelongsToScenario source)
    {
      // Falls back to the original itself. For example, cloning a single Volume alone never copies
      // its Aggregate, so the copy's Aggregate link stays on the original Aggregate; a null link
      // stays null.
      return GetClonedObject(source) ?? source;
    }

    internal void AddCloned(BelongsToScenario source, Clones clone)
    {
      // Dictionary.Add throws on a key already present, which is why every Extends Clone method
      // checks CheckAlreadyCloned before copying and registers only after GetResult has cloned the
      // children.
      clonedObjects.Add(source, clone);
    }

    internal void Wire()
    {
      // Must run only after the whole tree is copied, because each Wire looks up the copies of
      // other objects in this map.
      foreach (var cloned in clonedObjects.Values)
      {
        cloned.Wire();
      }
    }
  }

  /// <summary>
  /// Copies a drive, which has no children; its shelf, RAID group, owning controller and storage
  /// system links are filled in later by Wire.
  /// </summary>
  public class ClonesDrive : Clones
  {
    private Drive Source { get { return (Drive)this.CloneSource; } }
    private Drive Destination { get { return (Drive)this.CloneDestination; } }

    public ClonesDrive(Drive source, CloneContext context = null)
      : base(source, context)
    {
    }

    public Drive GetResult()
    {
      this.CloneDestination = this.CopyOneDrive(this.Source);
      return this.Destination;
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Shelf             =   (Shelf            ) this.CloneContext.ResolveCloneParent(Source.Shelf            ); 
      Destination.RaidGroup         =   (RaidGroup        ) this.CloneContext.ResolveCloneParent(Source.RaidGroup        ); 
      Destination.OwningController  =   (Controller       ) this.CloneContext.ResolveCloneParent(Source.OwningController ); 
      // Each of the four links is resolved separately, so a drive whose shelf was copied but whose
      // controller was not ends up with a copied shelf and the original controller.
      Destination.StorageSystem     =   (StorageSystem    ) this.CloneContext.ResolveCloneParent(Source.StorageSystem    );
    }

    private Drive CopyOneDrive(Drive drive)
    {
      // A known physical model selects the constructor that takes it, and all settings are then
      // copied field by field.
      if (drive.PhysicalModelIfKnown != null)
      {
        // The non-empty reference to the physical model implies the imported drive model refers to tested, physical drive type in the knowledge-base
        // So, use this version of the constructor 
        Drive driveResult = new Drive(drive.PhysicalModelIfKnown);
        driveResult.Model                     =   drive.Model                       ;
        driveResult.PhysicalModelIfKnown      =   drive.PhysicalModelIfKnown      ;
        driveResult.Role                      =   drive.Role                        ;
        driveResult.ShelfSlot                 =   drive.ShelfSlot                   ;
        driveResult.DM_DriveId                =   drive.DM_DriveId                  ;
        driveResult.ImportedSerialNumber      =   drive.ImportedSerialNumber        ;
        driveResult.ImportedModelIdentifier   =   drive.ImportedModelIdentifier     ;
        driveResult.ImportedDevice            =   drive.ImportedDevice              ;
        driveResult.ShelfBay                  =   drive.ShelfBay                    ;
        driveResult.ImportedShelfNumber       =   drive.ImportedShelfNumber         ;
        driveResult.ImportedRightSizedCapacity_KiB  =   drive.ImportedRightSizedCapacity_KiB   ;
        driveResult.ImportedPhysicalCapacity_KiB    =   drive.ImportedPhysicalCapacity_KiB     ;
        driveResult.ImportedVendor            =   drive.ImportedVendor              ;
        driveResult.ImportedDriveSpeed        =   drive.ImportedDriveSpeed          ;
        return driveResult;
      }
      else
      {
        // Without a physical model the copy is built from the capacity summary, which carries the
        // drive type into the clone.
        return
          new Drive(drive.CapacitySummary)  // < -- Use this version of the constructor to include drivetype in clone
          {
            // Model reference is intentionally not set
            Role                     =  drive.Role                       ,
            ShelfSlot                =  drive.ShelfSlot                  ,
            DM_DriveId               =  drive.DM_DriveId                 ,
            ImportedSerialNumber     =  drive.ImportedSerialNumber       ,
            ImportedModelIdentifier  =  drive.ImportedModelIdentifier    ,
            ImportedDevice           =  drive.ImportedDevice             ,
            ShelfBay                 =  drive.ShelfBay                   ,
            ImportedShelfNumber      =  drive.ImportedShelfNumber        ,
            ImportedRightSizedCapacity_KiB  =  drive.ImportedRightSizedCapacity_KiB  ,
            ImportedPhysicalCapacity_KiB    =  drive.ImportedPhysicalCapacity_KiB    ,
            ImportedVendor           =  drive.ImportedVendor             ,
            ImportedDriveSpeed       =  drive.ImportedDriveSpeed         ,
          };
      }
    }
  }
}
