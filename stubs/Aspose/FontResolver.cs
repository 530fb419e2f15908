// Stand-in for Aspose (PDF output): gives PDFsharp a TrueType file for the text it draws, the Windows
// Arial where there is one, else DejaVu Sans or the first TrueType font installed (Linux has no Arial).
using System;
using System.IO;
using System.Linq;
using PdfSharp.Fonts;

namespace Aspose
{
    internal class FontResolver : IFontResolver
    {
        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic)
        {
            return new FontResolverInfo(isBold ? "bold" : "regular");
        }

        public byte[] GetFont(string faceName)
        {
            bool bold = faceName == "bold";
            var windows = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "Fonts");
            var candidates = new[]
            {
                Path.Combine(windows, bold ? "arialbd.ttf" : "arial.ttf"),
                "/usr/share/fonts/truetype/dejavu/" + (bold ? "DejaVuSans-Bold.ttf" : "DejaVuSans.ttf"),
            };
            var file = candidates.FirstOrDefault(File.Exists)
                ?? Directory.EnumerateFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories).First();
            return File.ReadAllBytes(file);
        }
    }
}
