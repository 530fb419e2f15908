/*
 * Clones a storage system by itself or within a larger copy. The public form owns the context and
 * the wiring pass; the internal form returns an existing copy or makes, registers and returns a
 * new one.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsStorageSystem
  {
    /// <summary>
    /// Deep copy an StorageSystem node
    /// </summary>
    /// <param name="source">StorageSystem to be copied</param>
    /// <returns>Copy</returns>
    public static StorageSystem Clone(this StorageSystem source)
    {
      CloneContext context = new CloneContext();
      StorageSystem storageSystemCopy = source.Clone(context);
      // Until this runs, the copied controllers, shelves and drives still point at the original
      // storage system and containers.
      context.Wire();
      return storageSystemCopy;
    }

    /// <summary>
    /// Clone a StorageSystem that is subsidiary of another structure being cloned.
    /// </summary>
    /// <param name="source"></param>
    /// <param name="context"></param>
    /// <returns></returns>
    internal static StorageSystem Clone(this StorageSystem source, CloneContext context = null)
    {
      // Returns the earlier copy when this storage system was already cloned in the context.
      if (context.CheckAlreadyCloned(source))
      {
        return (StorageSystem)context.GetClonedObject(source);
      }
      // The storage system is cloned without a model argument, so the copy joins the source's
      // scenario model.
      ClonesStorageSystem copier = new ClonesStorageSystem(source, context);
      StorageSystem destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
