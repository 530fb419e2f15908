/*
 * Fills a slide template with the storage-efficiency report: chart slides, use-case slides and a
 * hardware slide. BuildPresentation drives every step. It adds fixed title substitutions and loads
 * the template. It then clones the chart placeholder slide once per automatic series factory and
 * renders a chart bitmap into each clone. Next it fills the use-case list, adds a summary and a
 * detail slide per use case, and fills the hardware bullets. Template slides are found by their
 * placeholder text, cloned and then removed, so each placeholder slide must still exist when its
 * step runs.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using Aspose.Slides;
using Dundas.Charting.WinControl;
using Dundas.Charting.Utilities;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Properties;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;
using IPresentation = Aspose.Slides.Presentation;
using Legend = Dundas.Charting.WinControl.Legend;
using Title = Dundas.Charting.WinControl.Title;
using Size = System.Drawing.Size;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class EngineSlideExporter : SlideExporter
    {
        /// <summary>
        /// Keeps the engine that supplies the chart series, the use cases and the hardware results,
        /// and passes the template name and substitutions to the base exporter.
        /// </summary>
        public EngineSlideExporter(EfficiencyEngine engine, string templateFileName, SlideSubstitutions substitutions) : base(templateFileName, substitutions)
        {
            EfficiencyEngine = engine;
        }

        public EfficiencyEngine EfficiencyEngine { get; private set; }

        public override IPresentation BuildPresentation()
        {
            // The fixed titles are merged in before LoadTemplateAndSubstituteVariables runs, so
            // they are in place when the template is loaded.
            SlideSubstitutions extraVars = Substitutions;
            extraVars.UpdateWith(new SlideSubstitutions
                                     {
                                         { "<_ReportTitle>", "Storage Efficiency Proposer Report" },
                                         { "<_GraphsSectionTitle>", "Graphs" },
                                         { "<_ThankYouTitle>", "Thankyou." }
                                     });

            IPresentation ppt = LoadTemplateAndSubstituteVariables();
            // The slide holding <_ChartName> is the chart template; First throws
            // InvalidOperationException if no slide contains that text.
            Slide chartTemplate = ppt.FindSlidesContainingText("<_ChartName>").First();

            // Adds one slide per factory, in the order FindSortedAutomaticSeriesFactories returns;
            // with no factories the template is simply removed and no chart slide appears.
            foreach (ISeriesFactory seriesFactory in SeriesFactoryFinder.FindSortedAutomaticSeriesFactories())
            {
                Slide chartSlide = ppt.CloneSlide(chartTemplate, chartTemplate.SlidePosition);
                PictureFrame pictureFrame = chartSlide.GetPictureFrames().First();

                // The chart takes the picture frame's bitmap size, so the rendered image matches
                // the frame it is placed in.
                Chart chart = MakeChart(pictureFrame.GetBitmapSize(), seriesFactory.Title);
                // Removes any series before the factory loads its own, so the chart shows only
                // that factory's data.
                chart.Series.Clear();
                EfficiencySpecificChartHelper.LoadViaSeriesFactory(chart, seriesFactory, this.EfficiencyEngine);

                ChartHelper.ApplyGaldaLorColors(chart.Series);
                new ChartDataTableHelper(chart);

                // Renders the chart to a bitmap, adds it to the presentation's pictures and points
                // the frame at the new picture's id.
                Picture picture = new Picture(ppt, ChartHelper.RenderBitmap(chart, chart.Size));
                int pictureId = ppt.Pictures.Add(picture);
                pictureFrame.PictureId = pictureId;
                Font titleFont = chart.Titles[0].Font;
                chart.Dispose();
                titleFont.Dispose();
                chartSlide.SubstituteVariables(new SlideSubstitutions { { "<_ChartName>", seriesFactory.Name } });
            }

            // The template is removed only after the loop, because every chart slide is cloned
            // from it; removing it also keeps the unfilled placeholder slide out of the output.
            ppt.Slides.Remove(chartTemplate);

            FillUseCaseListSlide(ppt);
            AddUseCaseSlides(ppt);
            FillGaldaLorHardwareSlide(ppt);
            return ppt;
        }

        /// <summary>
        /// Builds a chart with no data, at the given size, with one area, a legend at the bottom
        /// and a bold left-aligned title; the caller adds the series. Properties are set between
        /// BeginInit and EndInit so the control applies them as one batch.
        /// </summary>
        public Chart MakeChart(Size size, string title)
        {
            ChartArea chartArea = new ChartArea();
            Legend legend = new Legend();
            Title chartTitle = new Title();
            Chart chart = new Chart();
            ((System.ComponentModel.ISupportInitialize)(chart)).BeginInit();

            chart.Size = size;

            // N0 gives X-axis labels with group separators and no decimals: for example, 12345.6
            // shows as 12,346 in an English culture.
            chartArea.AxisX.LabelStyle.Format = "N0";
            chartArea.AxisX.MajorGrid.Enabled = false;
            chartArea.Name = "Default";
            chart.ChartAreas.Add(chartArea);

            legend.Docking = Dundas.Charting.WinControl.LegendDocking.Bottom;
            legend.EquallySpacedItems = true;
            legend.MaxAutoSize = 100F;
            legend.Name = "Default";
            chart.Legends.Add(legend);
            chart.Name = "chart1";
            chart.PaletteCustomColors = ChartHelper.YieldGaldaLorColors().ToArray();

            chartTitle.Alignment = System.Drawing.ContentAlignment.MiddleLeft;
            chartTitle.Color = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(103)))), ((int)(((byte)(197)))));
            chartTitle.Font = new System.Drawing.Font("Arial", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            chartTitle.Name = "Title1";
            chartTitle.Text = title;
            chart.Titles.Add(chartTitle);

            ((System.ComponentModel.ISupportInitialize)(chart)).EndInit();

            return chart;
        }

        /// <summary>
        /// Turns each two-cell row into a "key: value" bullet, so the row ["Size", "10"] becomes
        /// "Size: 10"; rows with any other cell count are dropped. The query is lazy, which is why
        /// callers call ToList on it.
        /// </summary>
        public IEnumerable<string> MakeHeaderStyleBullets(SimpleTable table)
        {
            return from row in table
                   where row.Count == 2
                   select string.Format("{0}: {1}", row[0], row[1]);
        }

        //  USECASE STUFF

        Slide FillUseCaseListSlide(IPresentation ppt)
        {
            // Fills the single use-case list slide in place: one bullet per use-case name in
            // engine order, then the heading placeholder becomes "Use Cases".
            var slide = ppt.FindSlidesContainingText("<_UseCaseList>").First();
            var names = (from u in this.EfficiencyEngine.UseCases select u.Name);
            slide.SetBullets("<_UseCaseName>", names.ToList());
            slide.SubstituteVariables(new SlideSubstitutions("<_UseCaseList>", "Use Cases"));
            return slide;
        }

        void AddUseCaseSlides(IPresentation ppt)
        {
            // Both templates are looked up once before the loop, and each use case gets a summary
            // slide and then a detail slide cloned from them. The templates are removed
            // afterwards, so with no use cases only the templates disappear.
            var uc_summary_template = ppt.FindSlidesContainingText("<_UseCaseSummary>").First();
            var uc_details_template = ppt.FindSlidesContainingText("<_UseCaseDetails>").First();

            foreach (var uc in this.EfficiencyEngine.UseCases)
            {
                AddUseCaseSummarySlide(ppt, uc_summary_template, uc);
                AddUseCaseDetailSlide(ppt, uc_details_template, uc);
            }

            ppt.Slides.Remove(uc_summary_template);
            ppt.Slides.Remove(uc_details_template);
        }

        Slide AddUseCaseSummarySlide(IPresentation ppt, Slide template, IUseCase useCase)
        {
            var newSlide = ppt.CloneSlide(template, template.SlidePosition);

            // Maps each snapshot flag to the localized yes or no option string.
            Func<bool, string> boolConverter = b => b ? Resources.Option_Yes : Resources.Option_No;

            var tableData = new SimpleTable()
                                {
                                    new[] {Resources.UseCaseDetailsSlide_NominalSize, string.Format(Resources.UseCaseDetailsSlide_SizeFormat, useCase.NominalSize_TiB)},
                                    new[] {Resources.UseCaseDetailsSlide_SnapShotsEnabled, boolConverter(useCase.WorkloadProvisioningOptions.GaldaLor_SnapshotsEnabled)},
                                    new[] {Resources.UseCaseDetailsSlide_SnapVaultEnabled, boolConverter(useCase.WorkloadProvisioningOptions.GaldaLor_SnapVaultEnabled)},
                                    new[] {Resources.UseCaseDetailsSlide_SnapVaultMirrored, boolConverter(useCase.WorkloadProvisioningOptions.GaldaLor_SnapVaultMirrored)}
                                };

            SlideTableHelper.SetTableContents(newSlide, "<_UseCaseDetailsTable>", tableData);
            newSlide.SubstituteVariables(new SlideSubstitutions
                                         {
                                             { "<_UseCaseSummary>", "Summary" },
                                             { "<_UseCaseName>", useCase.Name }
                                         });

            return newSlide;
        }

        Slide AddUseCaseDetailSlide(IPresentation ppt, Slide template, IUseCase useCase)
        {
            var newSlide = ppt.CloneSlide(template, template.SlidePosition);

            newSlide.SetBullets("<_UseCaseOptions>", MakeHeaderStyleBullets(SimpleTable.BuildFromProperties(useCase, false)).ToList());
            newSlide.SetBullets("<_ProvisioningOptions>", MakeHeaderStyleBullets(SimpleTable.BuildFromProperties(useCase.WorkloadProvisioningOptions, true)).ToList());

            newSlide.SubstituteVariables(new SlideSubstitutions
                                         {
                                             { "<_UseCaseDetails>", "Details"},
                                             { "<_UseCaseName>", useCase.Name }
                                         });

            return newSlide;
        }

        void FillGaldaLorHardwareSlide(IPresentation p)
        {
            // Hardware bullets come from the GaldaLor results for the end year and cover hardware
            // for all sites; the title placeholder is replaced before the bullets are set.
            var results = this.EfficiencyEngine.GetResultsForYearForGaldaLor(YearType.End);
            var bullets = new SiteHardwareDescriber(results.SiteHardwareForAllSites).Bullets;
            var slide = p.FindSlidesContainingText("<_GaldaLorHardwareTitle>").First();
            slide.SubstituteVariables(new SlideSubstitutions("<_GaldaLorHardwareTitle>", "GaldaLor Hardware (EOY3)"));
            slide.SetBullets("<_GaldaLorHardwareBullets>", bullets);
        }
    }
}
