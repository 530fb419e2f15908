// Stand-in for Aspose.Slides (old API): a picture shape; setting PictureId shows that picture of the
// presentation's Pictures in it.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class PictureFrame : Shape
    {
        private int pictureId;

        internal PictureFrame(Slide slide, OpenXmlElement element) : base(slide, element)
        {
        }

        private A.Blip Blip => Element.Descendants<A.Blip>().First();

        public int PictureId
        {
            // A frame read from a file reports 0 here until PictureId is set, whereas Aspose
            // reports the id of the picture the frame shows.
            get => pictureId;
            set
            {
                var picture = Slide.Presentation.Pictures[value];
                var part = Slide.Part.AddNewPart<ImagePart>("image/png", null);
                using (var stream = new MemoryStream(picture.Png))
                    part.FeedData(stream);
                Blip.Embed = Slide.Part.GetIdOfPart(part);
                pictureId = value;
            }
        }

        internal override void Render(List<PageItem> items)
        {
            var id = Blip.Embed?.Value;
            if (id != null && Slide.Part.GetPartById(id) is ImagePart part)
                using (var stream = part.GetStream())
                using (var bytes = new MemoryStream())
                {
                    stream.CopyTo(bytes);
                    items.Add(new PageItem { Bounds = Bounds, Picture = bytes.ToArray() });
                }
        }
    }
}
