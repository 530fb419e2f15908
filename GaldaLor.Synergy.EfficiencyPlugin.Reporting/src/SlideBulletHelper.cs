/*
 * Replaces a placeholder paragraph on a slide with a flattened bullet tree. It copies the
 * placeholder's paragraph and text run so that each bullet keeps that formatting and gets a Depth
 * equal to its nesting level. SetBullets wraps plain strings or bullet trees in a SlideBulleter.
 * The SlideBulleter checks shapes in order and stops at the first one whose text frame or
 * text-holder placeholder has a matching run.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class SlideBulletHelper
    {
        public class SlideBulleter
        {
            public SlideBulleter(string placeholder, IEnumerable<AbstractBullet> bullets)
            {
                this.Placeholder = placeholder;
                this.Bullets = bullets;
            }

            public string Placeholder { get; set; }
            public IEnumerable<AbstractBullet> Bullets { get; set; }

            /// <summary>
            /// Changes at most one shape, the first that matches; returns false when no shape holds
            /// the placeholder.
            /// </summary>
            public bool SubstituteBulletsInSlide(Slide slide)
            {
                foreach (Shape shape in slide.Shapes)
                    if (SubstituteBulletsInShape(shape))
                        return true;

                return false;
            }

            public bool SubstituteBulletsInShape(Shape shape)
            {
                // The shape's own text frame is tried before its text-holder placeholder, and only
                // one of the two is changed.
                if (null != shape.TextFrame
                    && SubstituteBulletsInParagraphs(shape.TextFrame.Paragraphs))
                    return true;

                if (null != shape.Placeholder
                    && shape.Placeholder is TextHolder
                    && SubstituteBulletsInParagraphs(((TextHolder)shape.Placeholder).Paragraphs))
                {
                    return true;
                }

                return false;
            }

            /// <summary>
            /// Matches whole runs exactly and case-sensitively. A placeholder that shares a run
            /// with other text, or is split across runs, is not found.
            /// </summary>
            public Portion FindPlaceholder(Paragraph paragraph)
            {
                return paragraph.GetPortions()
                                .Where(p => p.Text.Equals(this.Placeholder))
                                .FirstOrDefault();
            }

            public bool SubstituteBulletsInParagraphs(Paragraphs paragraphs)
            {
                // Only the first matching paragraph in this collection is replaced.
                int index = paragraphs.GetIndexOfFirstParagraphWhere(p => null != FindPlaceholder(p));

                if (index < 0)
                    return false;

                var targetParagraph = paragraphs[index];
                var targetPortion = FindPlaceholder(targetParagraph);

                var maker = new Func<string, int, Paragraph>((text, level) =>
                    MakeBulletParagraphGivenTemplates(targetParagraph, targetPortion, text, level));

                // Bullets are inserted in order right after the placeholder paragraph, and only
                // then is the placeholder paragraph removed. For paragraphs [P, X] with bullets a
                // and b, the result is [a, b, X].
                int position = index;
                foreach (var p in Bullets.SelectMany(b => b.MakeFlatConcrete(maker)))
                    paragraphs.Insert(++position, p);

                paragraphs.RemoveAt(index);

                return true;
            }

            #region Slide Support Methods

            /// <summary>
            /// Copies both templates, sets the new text, and keeps only the single copied run.
            /// Depth is the flat level, 0 for top bullets.
            /// </summary>
            private static Paragraph MakeBulletParagraphGivenTemplates(Paragraph paragraph, Portion portion, string text, int level)
            {
                var newPortion = new Portion(portion);
                newPortion.Text = text;

                var newParagraph = new Paragraph(paragraph);
                newParagraph.Depth = (short)level;
                newParagraph.Portions.Clear();
                newParagraph.Portions.Add(newPortion);

                return newParagraph;
            }
            #endregion
        }

        #region Slide Support Methods

        /// <summary>
        /// Counts only tabs at the very start: "\t\tx\t" gives 2.
        /// </summary>
        public static int CountLeadingTabs(string text)
        {
            return text.Cast<char>().TakeWhile(c => c.Equals('\t')).Count();
        }

        /// <summary>
        /// Prints each bullet on its own console line, indented one tab per nesting level.
        /// </summary>
        public static void Dump(this IEnumerable<AbstractBullet> bullets)
        {
            var maketabs = new Func<int, string>(level => string.Join(string.Empty, Enumerable.Repeat("\t", level).ToArray()));
            var entab = new Func<string, int, string>((text, level) => maketabs(level) + text);
            var print = new Action<string>(text => Console.WriteLine("{0}", text));
            var texts = bullets.SelectMany(b => b.MakeFlatConcrete(entab));

            foreach (var text in texts)
                print(text);
        }
        #endregion

        #region API - Bullets
        /// <summary>
        /// Each string becomes a top-level bullet with no children, so all paragraphs get depth 0.
        /// </summary>
        public static bool SetBullets(this Slide slide, string placeholder, IEnumerable<string> bulletTexts)
        {
            var bullets = bulletTexts.Select(t => new AbstractBullet(t));
            return new SlideBulleter(placeholder, bullets).SubstituteBulletsInSlide(slide);
        }

        public static bool SetBullets(this Slide slide, string placeholder, IEnumerable<AbstractBullet> bullets)
        {
            return new SlideBulleter(placeholder, bullets).SubstituteBulletsInSlide(slide);
        }
        #endregion
    }
}
