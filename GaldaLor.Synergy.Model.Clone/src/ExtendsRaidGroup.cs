/*
 * Clones a RAID group by itself or within a larger copy. The public form creates the context and
 * wires afterwards; the internal form returns an existing copy, or else copies and registers the
 * group.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsRaidGroup
  {
    /// <summary>
    /// Deep copy a RaidGroup node
    /// </summary>
    /// <param name="source">RaidGroup to be copied</param>
    /// <returns>Copy</returns>
    public static RaidGroup Clone(this RaidGroup source)
    {
      CloneContext context = new CloneContext();
      RaidGroup raidGroupCopy = source.Clone(context);
      // After wiring, the copied drives point at the new RAID group but keep their original
      // shelves and controllers.
      context.Wire();
      return raidGroupCopy;
    }

    /// <summary>
    /// Clone a RaidGroup that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static RaidGroup Clone(this RaidGroup source, CloneContext context = null)
    {
      // An already-copied RAID group is returned unchanged.
      if (context.CheckAlreadyCloned(source))
      {
        return (RaidGroup)context.GetClonedObject(source);
      }
      ClonesRaidGroup copier = new ClonesRaidGroup(source, context);
      RaidGroup destination = copier.GetResult();
      // Registered last, after its drives, so Wire covers it.
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
