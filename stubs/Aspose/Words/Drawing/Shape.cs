// Stand-in for Aspose.Words: an inline picture; ImageBytes are PNG, JPEG or BMP, Width and Height in
// points.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace Aspose.Words.Drawing
{
    public class Shape : Node
    {
        public Shape(Document document) : base(document)
        {
        }

        public override NodeType NodeType => NodeType.Shape;

        public double Width { get; set; }

        public double Height { get; set; }

        internal byte[] ImageBytes { get; set; }

        /// <summary>Holds the image as PNG, sized to it at 96 dpi.</summary>
        internal void SetImage(Image image)
        {
            using (var stream = new MemoryStream())
            {
                image.Save(stream, ImageFormat.Png);
                ImageBytes = stream.ToArray();
            }
            Width = image.Width * 72.0 / 96;
            Height = image.Height * 72.0 / 96;
        }
    }
}
