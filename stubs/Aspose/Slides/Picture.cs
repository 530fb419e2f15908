// Stand-in for Aspose.Slides (old API): a picture for a presentation, kept as PNG.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace Aspose.Slides
{
    public class Picture
    {
        public Picture(Presentation presentation, Bitmap bitmap)
        {
            using (var stream = new MemoryStream())
            {
                bitmap.Save(stream, ImageFormat.Png);
                Png = stream.ToArray();
            }
        }

        internal byte[] Png { get; }
    }
}
