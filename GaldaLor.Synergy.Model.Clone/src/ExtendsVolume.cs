/*
 * Clones a volume by itself or within a larger copy. The public form runs the copy and then the
 * wiring pass; the internal form reuses or creates and registers the copy.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsVolume
  {
    /// <summary>
    /// Deep copy a Volume node
    /// </summary>
    /// <param name="source">Volume to be copied</param>
    /// <returns>Copy</returns>
    public static Volume Clone(this Volume source)
    {
      CloneContext context = new CloneContext();
      Volume volumeCopy = source.Clone(context);
      // The wiring pass sets the qtrees' and LUNs' volume links to the new volume, while the
      // aggregate and controller links stay on the originals.
      context.Wire();
      return volumeCopy;
    }

    /// <summary>
    /// Clone a Volume that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static Volume Clone(this Volume source, CloneContext context = null)
    {
      // A volume found under both its aggregate and its controller is copied once.
      if (context.CheckAlreadyCloned(source))
      {
        return (Volume)context.GetClonedObject(source);
      }
      ClonesVolume copier = new ClonesVolume(source, context);
      Volume destination = copier.GetResult();
      // The volume is added to the context after its qtrees and LUNs have been added.
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
