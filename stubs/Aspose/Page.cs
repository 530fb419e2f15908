// Stand-in for Aspose (Words and Slides rendering): one laid-out page of a document or presentation, in
// points, drawn to PDF by PageWriter.WritePdf or onto a Graphics by PageWriter.Draw.
using System.Collections.Generic;
using System.Drawing;

namespace Aspose
{
    internal class Page
    {
        public Page(SizeF size)
        {
            Size = size;
        }

        public SizeF Size { get; }

        public List<PageItem> Items { get; } = new List<PageItem>();
    }
}
