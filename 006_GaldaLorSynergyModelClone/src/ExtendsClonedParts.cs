/*
 * Clones the parts of a tree that are only copied within a larger copy (cards, aggregates, igroups,
 * drives, LUNs, LUN mappings and shelves): each returns the copy already made in the context, or
 * copies the part, registers it after its children and returns the copy.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public static class ExtendsClonedParts
  {
    internal static Card Clone(this Card source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (Card)context.GetClonedObject(source);
      }
      ClonesCard copier = new ClonesCard(source, context);
      Card destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static Aggregate Clone(this Aggregate source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (Aggregate)context.GetClonedObject(source);
      }
      ClonesAggregate copier = new ClonesAggregate(source, context);
      Aggregate destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static IGroup Clone(this IGroup source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (IGroup)context.GetClonedObject(source);
      }
      ClonesIGroup copier = new ClonesIGroup(source, context);
      IGroup destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static Drive Clone(this Drive source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (Drive)context.GetClonedObject(source);
      }
      ClonesDrive copier = new ClonesDrive(source, context);
      Drive destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static Lun Clone(this Lun source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (Lun)context.GetClonedObject(source);
      }
      ClonesLun copier = new ClonesLun(source, context);
      Lun destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static LunMapping Clone(this LunMapping source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (LunMapping)context.GetClonedObject(source);
      }
      ClonesLunMapping copier = new ClonesLunMapping(source, context);
      LunMapping destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }

    internal static Shelf Clone(this Shelf source, CloneContext context)
    {
      if (context.CheckAlreadyCloned(source))
      {
        return (Shelf)context.GetClonedObject(source);
      }
      ClonesShelf copier = new ClonesShelf(source, context);
      Shelf destination = copier.GetResult();
      context.AddCloned(source, copier);
      return destination;
    }
  }
}
