/*
 * Copies a card's description, part number mask and slot; its storage-system and controller links
 * are resolved during wiring.
 */
using GaldaLor.Synergy.Model.Things;

namespace GaldaLor.Synergy.Model.Clone
{
  public class ClonesCard : Clones
  {
    private Card Source { get { return (Card)this.CloneSource; } }
    private Card Destination { get { return (Card)this.CloneDestination; } }

    public ClonesCard(Card source, CloneContext context = null)
      : base(source, context)
    {
    }

    internal override void Wire()
    {
      // Resolve the container of this clone, supplying the new clone of what used to contain this object, or leave unresolved if not previously resolved
      Destination.StorageSystem = (StorageSystem)this.CloneContext.ResolveCloneParent(Source.StorageSystem);
      Destination.Controller = (Controller)this.CloneContext.ResolveCloneParent(Source.Controller);
    }

    public Card GetResult()
    {
      this.CloneDestination =
        new Card()
        {
          Model = Source.Model,
          Description = Source.Description,
          PartNumberMask = Source.PartNumberMask,
          Slot = Source.Slot,
        };
      return Destination;
    }
  }
}
