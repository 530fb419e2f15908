/*
 * Clones the parts of a tree that are only copied within a larger copy (cards, aggregates, igroups,
 * drives, LUNs, LUN mappings and shelves): each returns the copy already made in the context, or
 * copies the part, registers it after its children and returns the copy.
 */
using System;
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsClonedParts
  {
    internal static Card Clone(this Card source, CloneContext context) => Once(source, context, new ClonesCard(source, context), c => c.GetResult());
    internal static Aggregate Clone(this Aggregate source, CloneContext context) => Once(source, context, new ClonesAggregate(source, context), c => c.GetResult());
    internal static IGroup Clone(this IGroup source, CloneContext context) => Once(source, context, new ClonesIGroup(source, context), c => c.GetResult());
    internal static Drive Clone(this Drive source, CloneContext context) => Once(source, context, new ClonesDrive(source, context), c => c.GetResult());
    internal static Lun Clone(this Lun source, CloneContext context) => Once(source, context, new ClonesLun(source, context), c => c.GetResult());
    internal static LunMapping Clone(this LunMapping source, CloneContext context) => Once(source, context, new ClonesLunMapping(source, context), c => c.GetResult());
    internal static Shelf Clone(this Shelf source, CloneContext context) => Once(source, context, new ClonesShelf(source, context), c => c.GetResult());

    private static T Once<T, TCopier>(T source, CloneContext context, TCopier copier, Func<TCopier, T> copy)
      where T : BelongsToScenario where TCopier : Clones
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (T)context.GetClonedObject(source);
      }
      T destination = copy(copier);
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
