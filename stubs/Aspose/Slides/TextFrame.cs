// Stand-in for Aspose.Slides (old API): the text of a shape or table cell, as paragraphs of portions.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using DocumentFormat.OpenXml;
using A = DocumentFormat.OpenXml.Drawing;

namespace Aspose.Slides
{
    public class TextFrame
    {
        private readonly OpenXmlCompositeElement body;

        internal TextFrame(OpenXmlCompositeElement body)
        {
            this.body = body;
        }

        public Paragraphs Paragraphs => new Paragraphs(body);

        /// <summary>The paragraphs' text, each ended by a carriage return but the last.</summary>
        public string Text => string.Join("\r", Paragraphs.Cast<Paragraph>().Select(p => p.Text));

        internal void Render(List<PageItem> items, RectangleF bounds)
        {
            float y = bounds.Y + 4;
            foreach (Paragraph paragraph in Paragraphs)
            {
                float indent = 4 + paragraph.Depth * 18;
                var runs = paragraph.Portions.Cast<Portion>().Select(p => Tuple.Create(p.Text, p.FontSize, p.Bold));
                y += PageWriter.Flow(items, bounds.X + indent, y, Math.Max(bounds.Width - indent - 4, 10), runs);
            }
        }
    }
}
