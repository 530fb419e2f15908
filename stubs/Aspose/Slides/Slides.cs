// Stand-in for Aspose.Slides (old API): the slides of a presentation in show order (the package's slide
// id list); like the library's collections it enumerates only as the non-generic IEnumerable.
using System.Collections;
using System.Linq;
using DocumentFormat.OpenXml.Packaging;
using P = DocumentFormat.OpenXml.Presentation;

namespace Aspose.Slides
{
    public class Slides : IEnumerable
    {
        private readonly Presentation presentation;

        internal Slides(Presentation presentation)
        {
            this.presentation = presentation;
        }

        private P.SlideIdList Ids => presentation.Part.Presentation.SlideIdList;

        public int Count => Ids.Elements<P.SlideId>().Count();

        public Slide this[int index] => new Slide(presentation, presentation.Part.GetPartById(Ids.Elements<P.SlideId>().ElementAt(index).RelationshipId));

        /// <summary>Takes the slide out of the show and deletes it.</summary>
        public void Remove(Slide slide)
        {
            var relationshipId = presentation.Part.GetIdOfPart(slide.Part);
            Ids.Elements<P.SlideId>().First(s => s.RelationshipId == relationshipId).Remove();
            presentation.Part.DeletePart(slide.Part);
        }

        public IEnumerator GetEnumerator()
        {
            for (int i = 0; i < Count; i++)
                yield return this[i];
        }
    }
}
