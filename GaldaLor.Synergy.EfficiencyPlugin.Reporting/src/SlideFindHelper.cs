/*
 * Collects every text run on a slide or in paragraphs, and finds slides and picture frames based
 * on that. Null slides, paragraph collections and paragraphs all give empty results rather than
 * errors. A shape contributes runs from its text-holder placeholder when it has one, and otherwise
 * from its text frame, never both.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class SlideFindHelper
    {
        #region API - Finding Slides

        /// <summary>
        /// Returns a filled list, so its membership is fixed when the call ends, though its runs
        /// are the live objects and can be edited.
        /// </summary>
        public static IEnumerable<Portion> GetPortions(this Slide slide)
        {
            var portions = new List<Portion>();

            if (null != slide)
            {
                foreach (Shape shape in slide.Shapes)
                {
                    if (null != shape.Placeholder && shape.IsTextHolder)
                        portions.AddRange(((TextHolder)shape.Placeholder).Paragraphs.GetPortions());
                    else if (null != shape.TextFrame)
                        portions.AddRange(((Shape)shape).TextFrame.Paragraphs.GetPortions());
                }
            }

            return portions;
        }

        public static IEnumerable<Portion> GetPortions(this Paragraphs paragraphs)
        {
            if (null == paragraphs)
                return new List<Portion>();

            return paragraphs.Cast<Paragraph>().SelectMany(p => p.GetPortions());
        }

        public static IEnumerable<Portion> GetPortions(this Paragraph paragraph)
        {
            if (null == paragraph || null == paragraph.Portions)
                return new List<Portion>();

            return paragraph.Portions.Cast<Portion>();
        }

        /// <summary>
        /// Scans in order and returns the first match's index, or -1 when nothing matches; the
        /// bullet code uses it to find the placeholder paragraph.
        /// </summary>
        public static int GetIndexOfFirstParagraphWhere(this Paragraphs paragraphs, Func<Paragraph, bool> predicate)
        {
            for (int i = 0; i < paragraphs.Count; ++i)
                if (predicate(paragraphs[i]))
                    return i;

            return -1;
        }

        /// <summary>
        /// Yields a slide once per matching run, so a slide with two runs containing the text
        /// appears twice. The match uses the culture-sensitive IndexOf overload and is
        /// case-sensitive.
        /// </summary>
        public static IEnumerable<Slide> FindSlidesContainingText(this Presentation presentation, string text)
        {
            foreach (Slide slide in presentation.Slides)
                foreach (Portion portion in slide.GetPortions())
                    if (portion.Text.IndexOf(text) >= 0)
                        yield return slide;
        }
        #endregion

        #region API - PictureFrames

        /// <summary>
        /// Only top-level shapes of type PictureFrame are returned.
        /// </summary>
        public static IEnumerable<PictureFrame> GetPictureFrames(this Slide slide)
        {
            return slide.Shapes.Cast<Shape>().OfType<PictureFrame>();
        }
        #endregion
    }
}
