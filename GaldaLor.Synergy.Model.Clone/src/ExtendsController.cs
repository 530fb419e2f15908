/*
 * Clones a controller by itself or as part of a larger copy. The public entry creates a context,
 * copies, and then wires; the internal overload reuses an existing copy or creates and registers a
 * new one.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsController
  {
    /// <summary>
    /// Deep copy a Controller node
    /// </summary>
    /// <param name="source">Controller to be copied</param>
    /// <returns>Copy</returns>
    public static Controller Clone(this Controller source)
    {
      CloneContext context = new CloneContext();
      Controller controllerCopy = source.Clone(context);
      // Wiring waits until the whole controller tree is registered, so that every child's
      // container link finds its copy.
      context.Wire();
      return controllerCopy;
    }

    /// <summary>
    /// Clone a Controller that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static Controller Clone(this Controller source, CloneContext context = null)
    {
      // A controller reached again returns the copy already made instead of a second one.
      if (context.CheckAlreadyCloned(source))
      {
        return (Controller)context.GetClonedObject(source);
      }
      ClonesController copier = new ClonesController(source, context);
      Controller destination = copier.GetResult();
      // Registered only after GetResult, once all its children are already in the context.
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
