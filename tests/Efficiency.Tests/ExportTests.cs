/*
 * Tests of the report exports. Word and slide documents are written from an engine with two use
 * cases, read back with Aspose.Words and Aspose.Slides, and checked for text, charts and leftover
 * placeholders. The PDF output is only checked for its header. The last two tests check where
 * bullets land, using both bullet helpers.
 */
using System.IO;
using System.Linq;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;
using Xunit;

namespace Efficiency.Tests
{
    public class ExportTests
    {
        /// <summary>
        /// Random names in the temp folder keep the runs from clashing.
        /// </summary>
        static string TempFile(string extension) => Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + extension);

        /// <summary>
        /// A PDF file starts with the ASCII bytes "%PDF". A file shorter than 4 bytes makes
        /// GetString throw.
        /// </summary>
        static void AssertPdf(string file)
        {
            var bytes = File.ReadAllBytes(file);
            Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(bytes, 0, 4));
        }

        [Fact]
        public void Word_export_holds_the_use_cases_savings_and_eight_charts_and_prints_to_pdf()
        {
            var engine = EngineTests.EngineWith("Database", "Virtualization");
            // The template path is relative, so it is resolved against the current directory.
            var exporter = new EngineWordExporter(engine, "StorEffTemplate.doc");
            string doc = TempFile(".doc"), pdf = TempFile(".pdf");
            exporter.ExportToWord(doc);
            exporter.ExportToPDF(pdf);

            var written = new Aspose.Words.Document(doc);
            var text = written.GetText();
            // Use cases are lettered in the order they were added.
            Assert.Contains("A. Database 1", text);
            Assert.Contains("B. Virtualization 1", text);
            // No mail-merge region marker may survive in the output.
            Assert.DoesNotContain("TableStart", text);
            // The document must contain exactly eight shapes.
            Assert.Equal(8, written.SelectNodes("//Shape").Count);
            Assert.NotNull(written.CustomDocumentProperties["3Year.Drive.Saving"]);
            AssertPdf(pdf);
        }

        [Fact]
        public void Slide_export_has_a_chart_slide_per_automatic_chart_and_slides_per_use_case_and_prints_to_pdf()
        {
            var engine = EngineTests.EngineWith("Database", "Virtualization");
            var exporter = new EngineSlideExporter(engine, "StorEffTemplate.ppt", new SlideSubstitutions());
            string ppt = TempFile(".ppt"), pdf = TempFile(".pdf");
            exporter.ExportToPowerPoint(ppt);
            exporter.ExportToPDF(pdf);

            var written = new Aspose.Slides.Presentation(ppt);
            var charts = SeriesFactoryFinder.FindSortedAutomaticSeriesFactories().Count();
            // title, graphs, the charts, use case list, summary and details for each use case, hardware, thanks
            Assert.Equal(2 + charts + 1 + 2 * 2 + 1 + 1, written.Slides.Count);
            Assert.NotEmpty(written.FindSlidesContainingText("Database 1: Summary"));
            Assert.NotEmpty(written.FindSlidesContainingText("Virtualization 1: Details"));
            // Every "<_" placeholder must have been replaced.
            Assert.Empty(written.FindSlidesContainingText("<_"));
            AssertPdf(pdf);
        }

        [Fact]
        public void Bullets_pass_over_a_picture_on_a_slide()
        {
            // The chart slide holds its title and then a picture, which has no text frame.
            var slide = new SlideExporter("StorEffTemplate.ppt", null).Presentation.FindSlidesContainingText("<_ChartName>").First();
            // SetBullets must report false on this slide rather than fail on the picture.
            Assert.False(slide.SetBullets("<_UseCaseOptions>", new[] { "Option" }));
        }

        [Fact]
        public void Bullets_take_the_place_of_their_placeholder_ahead_of_the_text_after_it()
        {
            // Through the reporting helper and through the plug-in utility's own.
            var setters = new System.Func<Aspose.Slides.Slide, bool>[] {
                slide => slide.SetBullets("<_UseCaseOptions>", new[] { "Size", "Growth" }),
                slide => com.galdalor.pelnevan.synergy.plugin.util.aspose.AsposeSlidesUtil.Instance.SetSlideBullets(slide, "<_UseCaseOptions>", new System.Collections.Generic.List<string> { "Size", "Growth" }) };
            foreach (var setBullets in setters)
            {
                // Each helper gets a freshly loaded presentation, so the first one's edits do not
                // affect the second.
                var slide = new SlideExporter("StorEffTemplate.ppt", null).Presentation.FindSlidesContainingText("<_UseCaseOptions>").First();
                // This takes the paragraphs of the shape whose portion text is exactly the
                // placeholder. Shapes without a text frame yield null and are passed over.
                var paragraphs = slide.Shapes.Cast<Aspose.Slides.Shape>().Select(s => s.TextFrame?.Paragraphs)
                                      .First(p => p != null && p.GetPortions().Any(r => r.Text == "<_UseCaseOptions>"));
                // A copy of the placeholder paragraph, relabelled "Footnote", is appended after
                // it. That gives the bullets text that must stay behind them.
                var after = new Aspose.Slides.Paragraph(paragraphs[0]);
                after.Portions[0].Text = "Footnote";
                paragraphs.Add(after);
                Assert.True(setBullets(slide));
                Assert.Equal(new[] { "Size", "Growth", "Footnote" }, paragraphs.GetPortions().Select(r => r.Text));
            }
        }
    }
}
