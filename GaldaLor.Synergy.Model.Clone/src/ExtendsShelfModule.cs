/*
 * Clones a shelf module by itself or within a larger copy. The public form creates the context and
 * wires afterwards; the internal form returns an existing copy, or else copies and registers the
 * module.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsShelfModule
  {
    /// <summary>
    /// Deep copy an ShelfModule node
    /// </summary>
    /// <param name="source">ShelfModule to be copied</param>
    /// <returns>Copy</returns>
    public static ShelfModule Clone(this ShelfModule source)
    {
      CloneContext context = new CloneContext();
      ShelfModule shelfModuleCopy = source.Clone(context);
      // For a module cloned alone, wiring leaves its shelf link on the original shelf, which was
      // not copied.
      context.Wire();
      return shelfModuleCopy;
    }

    /// <summary>
    /// Clone a ShelfModule that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static ShelfModule Clone(this ShelfModule source, CloneContext context = null)
    {
      // A module already copied through its shelf is returned rather than copied again.
      if (context.CheckAlreadyCloned(source))
      {
        return (ShelfModule)context.GetClonedObject(source);
      }
      ClonesShelfModule copier = new ClonesShelfModule(source, context);
      ShelfModule destination = copier.GetResult();
      // Registration after GetResult lets the wiring pass reach this cloner.
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
