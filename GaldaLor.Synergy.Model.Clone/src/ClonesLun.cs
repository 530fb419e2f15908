/*
 * Copies a LUN's path, protocol type, size and space-reservation flag, and clones its LUN mappings
 * into the same context. Its volume and qtree links are resolved separately during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesLun : Clones
  {
    private Lun Source { get { return (Lun)this.CloneSource; } }
    private Lun Destination { get { return (Lun)this.CloneDestination; } }
    public ClonesLun(Lun source, CloneContext context = null)
      : base(source, context)
    {
    }

    public Lun GetResult()
    {
      this.CloneDestination = this.CopyOneLun(this.Source);
      // Mappings are registered in the shared context, so they take part in the same
      // already-cloned check and wiring pass.
      foreach (LunMapping lunMappingN in Source.LunMappings)
      {
        lunMappingN.Clone(this.CloneContext);
      }

      return Destination;
    }

    private Lun CopyOneLun(Lun lun)
    {
      // Only settings are copied here; container links are left for Wire.
      return
        new Lun()
        {
          Model = lun.Model,
          Name = lun.Name,
          FullPath = lun.FullPath,
          MultiProtocolType = lun.MultiProtocolType,
          Size_Bytes = lun.Size_Bytes,
          SpaceReservationIsEnabled = lun.SpaceReservationIsEnabled,
        };
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.Volume = (Volume)this.CloneContext.ResolveCloneParent(Source.Volume);
      // Resolving this link separately means a LUN copied with its volume also gets the copied
      // qtree when that qtree was cloned, while a null qtree link stays null.
      Destination.Qtree = (Qtree)this.CloneContext.ResolveCloneParent(Source.Qtree);
    }
  }
}
