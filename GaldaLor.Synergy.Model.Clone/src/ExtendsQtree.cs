/*
 * Clones a qtree by itself or within a larger copy. The public form owns the context and the
 * wiring pass; the internal form reuses or creates and registers the copy.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsQtree
  {
    /// <summary>
    /// Deep copy a Qtree node
    /// </summary>
    /// <param name="source">Qtree to be copied</param>
    /// <returns>Copy</returns>
    public static Qtree Clone(this Qtree source)
    {
      CloneContext context = new CloneContext();
      Qtree qtreeCopy = source.Clone(context);
      // This wiring pass relinks the copied LUNs to the new qtree.
      context.Wire();
      return qtreeCopy;
    }

    /// <summary>
    /// Clone a Qtree that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static Qtree Clone(this Qtree source, CloneContext context = null)
    {
      // A qtree already copied in this context is returned rather than copied again.
      if (context.CheckAlreadyCloned(source))
      {
        return (Qtree)context.GetClonedObject(source);
      }
      ClonesQtree copier = new ClonesQtree(source, context);
      Qtree destination = copier.GetResult();
      // Adds the qtree only after its LUNs are in the context.
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
