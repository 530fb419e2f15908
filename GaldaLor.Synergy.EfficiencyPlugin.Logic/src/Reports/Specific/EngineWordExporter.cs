/*
 * Produces the sizing report from a Word template. It renders eight Dundas charts from series
 * factories and sets document properties holding the savings totals and the options list. It then
 * mail-merges a use-case table into a repeating region and finally mail-merges the charts as
 * images. BuildDocument builds a new Document on every call, and ExportToWord and ExportToPDF each
 * call it before saving. Chart values reach the document only through HandleMergeImageField, which
 * turns each Chart merged into an image field into a bitmap. The template must therefore contain
 * document properties, a UseCaseList region and image merge fields with exactly the names used
 * here.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using Aspose.Words;
using Aspose.Words.Reporting;
using Dundas.Charting.WinControl;
using com.galdalor.pelnevan.synergy.plugin.util.aspose;
using com.galdalor.pelnevan.synergy.plugin.util.dundas;
using GaldaLor.Synergy.EfficiencyPlugin.Reporting;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific
{
    public class EngineWordExporter
    {
        /// <summary>
        /// Only rows of exactly two cells can be shown as "name: value" bullets.
        /// </summary>
        private static readonly Func<List<string>, bool> IS_DECORATEABLE_ROW = row => row.Count==2;
        /// <summary>
        /// Joins the two cells of a row. For example, ["Power", "0.1"] becomes "Power: 0.1".
        /// </summary>
        private static readonly Func<List<string>, string> ROW_TO_BULLET = row => string.Format("{0}: {1}", row[0], row[1]);

        private readonly List<IDisposable> _mergedImages = new List<IDisposable>();

        public EngineWordExporter(EfficiencyEngine engine, string templateFileName)
        {
            EfficiencyEngine = engine;
            // The template name is turned into a full path at construction, so a missing file only
            // shows up when BuildDocument opens it.
            TemplateFileName = GetFullTemplatePath(templateFileName);
        }

        /// <summary>
        /// Finds the template in the DocumentTemplates folder beside the assembly that defines this
        /// class. EscapedCodeBase is parsed as a Uri so that LocalPath gives a normal file path,
        /// with escaped characters such as spaces decoded.
        /// </summary>
        private string GetFullTemplatePath(string filename)
        {
            Uri uri = new Uri(GetType().Assembly.EscapedCodeBase);
            string dllpath = Path.GetDirectoryName(uri.LocalPath);
            string dirPath = Path.Combine(dllpath, "DocumentTemplates");
            return Path.Combine(dirPath, filename);
        }

        public EfficiencyEngine EfficiencyEngine { get; private set; }
        public string TemplateFileName { get; private set; }

        /// <summary>
        /// Steps run in a fixed order. Document properties are set first and fields are updated,
        /// then the region mail merge runs, and the image merge runs last, once its handler is
        /// attached.
        /// </summary>
        public Document BuildDocument()
        {
            // Every chart is 600 by 450, and the merge handler later renders each bitmap at that
            // chart's own Width and Height.
            var chartDim = new System.Drawing.Size(600, 450);

            var asposeUtil = AsposeWordsUtil.Instance;
            var doc = new Document(TemplateFileName);

            var coolingChart = MakeChart(chartDim, new FourYearCoolingRequirement());
            var diskRoleChart = MakeChart(chartDim, new FourYearDiskRole());
            var year1DiskRoleChart = MakeChart(chartDim, new YearOneDiskRole());
            var diskCapacityChart = MakeChart(chartDim, new FourYearDiskType());
            // The currency display string from the options' cost basis is passed in for the
            // cost-of-environment chart.
            var opExChart = MakeChart(chartDim, new FourYearCostOfEnvironment(EfficiencyEngine.Options != null ? EfficiencyEngine.Options.CostBasis.CurrencyDisplayStr : string.Empty));
            var rackUnitsChart = MakeChart(chartDim, new FourYearRackSpaceRequirement());
            var shelvesChart = MakeChart(chartDim, new FourYearShelfCount());
            var storageSystemsChart = MakeChart(chartDim, new FourYearStorageSystemCount());

            //3-year saving words
            asposeUtil.SetDocumentProperty(doc, "3Year.Drive.Saving", Get3YearSavingsValue(diskCapacityChart));
            // Each savings property holds the formatted difference between the un-optimized and
            // other series at the fourth point of that chart. Each value is computed once from the
            // chart built above.
            asposeUtil.SetDocumentProperty(doc, "3Year.Shelf.Saving", Get3YearSavingsValue(shelvesChart));
            asposeUtil.SetDocumentProperty(doc, "3Year.Storage.Saving", Get3YearSavingsValue(storageSystemsChart));
            asposeUtil.SetDocumentProperty(doc, "3Year.Rack.Saving", Get3YearSavingsValue(rackUnitsChart));
            asposeUtil.SetDocumentProperty(doc, "3Year.Cooling.Saving", Get3YearSavingsValue(coolingChart));

            //options details
            if (EfficiencyEngine.Options != null) 
            {
                EfficiencyEngine.Options.GetType();
                // Only the options' own properties are listed, without recursion, and only
                // two-cell rows survive as bullets.
                var props = SimpleTable.BuildFromProperties(EfficiencyEngine.Options, false);
                var sb = new System.Text.StringBuilder();
                int u=0;
                // Puts a line break between bullets but not after the last one, so three bullets
                // give "a: 1", newline, "b: 2", newline, "c: 3".
                foreach (var bullet in MakeHeaderStyleBullets(props))
                {
                    if (u>0)
                        sb.AppendLine();
                    sb.Append(bullet);
                    u++;
                }
                asposeUtil.SetDocumentProperty(doc, "Options.Details", sb.ToString());
            }

            // Runs after the properties are set, so fields in the template that show those
            // properties pick up the new values.
            doc.UpdateFields();

            //use cases table
            if (EfficiencyEngine.UseCases.Count>0)
            {
                // The bullet letter starts at A and increases by one character per use case. After
                // the 26th use case it moves past Z to the next characters in sequence.
                char c = 'A'; //first bullet is a-b-c
                var db = new System.Data.DataTable();
                // The table name must match the mail-merge region in the template, and each column
                // name must match a merge field inside that region.
                db.TableName = "UseCaseList";
                db.Columns.Add("UseCase.Bullet");
                db.Columns.Add("UseCase.Name");
                db.Columns.Add("UseCase.Details");
                db.Columns.Add("UseCase.Details.Provisioning");
                foreach (var u in EfficiencyEngine.UseCases)
                {
                    // The use case itself is listed without recursion, while its
                    // WorkloadProvisioningOptions are listed with recursion so nested values are
                    // included.
                    var usage = BuildUseCasePropertiesList(u, false);
                    var workload = BuildUseCasePropertiesList(u.WorkloadProvisioningOptions, true);
                    // Values must follow the column order: bullet letter, name, usage text,
                    // provisioning text.
                    db.Rows.Add(new object[] { c, u.Name, usage, workload });
                    c++;
                }
                doc.MailMerge.ExecuteWithRegions(db);
            }

            // These names are matched to the charts below by position, so the two arrays must keep
            // the same length and order.
            string[] graphFieldNames = new[]
                                       {
                                           "Chart.OpEx.Breakdown",
                                           "Chart.Cooling",
                                           "Chart.StorageSystems",
                                           "Chart.Shelves",
                                           "Chart.RackUnits",
                                           "Chart.Drives",
                                           "Chart.Drive.Roles",
                                           "Chart.Drive.Roles.Year1"
                                       };
            var graphs = new[]
                         {
                             opExChart,
                             coolingChart,
                             storageSystemsChart,
                             shelvesChart,
                             rackUnitsChart,
                             diskCapacityChart,
                             diskRoleChart,
                             year1DiskRoleChart
                         };

            // The handler must be attached before Execute so that chart values become images;
            // values that are not charts pass through without an image being set.
            doc.MailMerge.MergeImageField += HandleMergeImageField;
            // The charts are cast to object because Execute takes an object array of field values.
            doc.MailMerge.Execute(graphFieldNames, graphs.Cast<object>().ToArray());

            foreach (var image in _mergedImages)
                image.Dispose();
            _mergedImages.Clear();
            foreach (var graph in graphs)
            {
                graph.Dispose();
                foreach (Title t in graph.Titles)
                    t.Font.Dispose();
            }

            return doc;
        }

        /// <summary>
        /// Creates a simple table of data, with the names of properties on the first row,
        /// and the values on the second, for the given object.
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="recurse"></param>
        /// <returns></returns>
        private string BuildUseCasePropertiesList(object obj, bool recurse)
        {
            // Despite building a table, this returns one string: every two-cell row becomes a
            // "name: value" line, lines are joined by line breaks, and an empty string comes back
            // when no row qualifies.
            var props = SimpleTable.BuildFromProperties(obj, recurse);
            var sb = new System.Text.StringBuilder();
            int u=0;
            foreach (var bullet in MakeHeaderStyleBullets(props))
            {
                if (u>0)
                    sb.AppendLine();
                sb.Append(bullet);
                u++;
            }
            return  sb.ToString();
        }

        /// <summary>
        /// Rebuilds the whole document and saves it. It returns true whenever the call completes;
        /// exceptions from building or saving propagate to the caller.
        /// </summary>
        public bool ExportToWord(string strFilename)
        {
            var doc = BuildDocument();
            doc.Save(strFilename);

            return true;
        }

        /// <summary>
        /// Same as ExportToWord, but saves the rebuilt document as PDF.
        /// </summary>
        public bool ExportToPDF(string strFilename)
        {
            var doc = BuildDocument();
            doc.SaveToPdf(strFilename);

            return true;
        }

        /// <summary>
        /// Formats with no decimals and culture-dependent grouping; for example, 12345.6 becomes
        /// "12,346" under a US culture.
        /// </summary>
        private string Get3YearSavingsValue(Chart chart)
        {
            var val = Get3YearSavings(chart);
            return String.Format("{0:N0}", val );
        }

        /// <summary>
        /// Reads only the point at index 3, the fourth yearly value, so every series must have at
        /// least four points. Series whose name contains "un-opt" (case-sensitive) are summed as
        /// un-optimized and all others as the alternative; the result is their difference. Example:
        /// un-opt 500 and another series 300 give 200. With fewer than two series the result is 0.
        /// </summary>
        private double Get3YearSavings(Chart chart)
        {
            //assuming we have two series, it'll be one where the series name doesn't 
            //include "unoptimized"
            var val = 0.0;
            if (chart.Series.Count >= 2)
        	{
        	    var galdalorSeriesTotal = 0.0;
                var unoptSeriesTotal = 0.0;
                for (var x = 0; x < chart.Series.Count; x++)
                {
                    var sumForSeries = chart.Series[x].Points[3].YValues[0];
                    if (chart.Series[x].Name.IndexOf("un-opt") >=0 )
                    {
                        unoptSeriesTotal += sumForSeries;
                    }
                    else
                    {
                        galdalorSeriesTotal += sumForSeries;
                    }
                }
                val = unoptSeriesTotal - galdalorSeriesTotal;
        	}
            return val;
        }

        /// <summary>
        /// Builds the styled empty chart, clears any series, fills it from the factory using the
        /// engine's data, then recolours the loaded series.
        /// </summary>
        private Chart MakeChart(System.Drawing.Size size, ISeriesFactory factory)
        {
            var chart = MakeChart(size, factory.Title);
            chart.Series.Clear();

            EfficiencySpecificChartHelper.LoadViaSeriesFactory(chart, factory, EfficiencyEngine);

            ChartHelper.ApplyGaldaLorColors(chart.Series);
            new Dundas.Charting.Utilities.ChartDataTableHelper(chart);
            return chart;
        }

        /// <summary>
        /// Renders the chart to a bitmap at its own size and hands it to the merge as the field's
        /// image.
        /// </summary>
        private void HandleMergeImageField(object sender, MergeImageFieldEventArgs e)
        {
            if (e.FieldValue is Chart)
            {
                var chart = (Chart) e.FieldValue;
                var image = DundasChartUtil.Instance.RenderChartBitmap(chart, chart.Width, chart.Height);
                e.Image = image;
                _mergedImages.Add(image);
            }
        }

        /// <summary>
        /// Builds a Dundas chart in a consistent way
        /// </summary>
        /// <param name="size"></param>
        /// <param name="title"></param>
        /// <returns></returns>
        public Chart MakeChart(System.Drawing.Size size, string title)
        {
            var chartArea1 = new ChartArea();
            var legend1 = new Legend();
            var title1 = new Title();
            var chart1 = new Chart();
            ((System.ComponentModel.ISupportInitialize)(chart1)).BeginInit();
            chart1.Size = size;

            // chartArea1
            chartArea1.AxisX.LabelStyle.Format = "N0";
            chartArea1.AxisX.MajorGrid.Enabled = false;
            chartArea1.Name = "Default";
            chart1.ChartAreas.Add(chartArea1);

            // legend1
            legend1.Docking = LegendDocking.Bottom;
            legend1.EquallySpacedItems = true;
            legend1.MaxAutoSize = 100;
            legend1.Name = "Default";
            chart1.Legends.Add(legend1);
            chart1.Name = "chart1";
            // Fills the palette from the shared colour sequence, matching the colours applied to
            // series in the factory overload.
            chart1.PaletteCustomColors = ChartHelper.YieldGaldaLorColors().ToArray();

            // title1
            title1.Alignment = System.Drawing.ContentAlignment.MiddleLeft;
            title1.Color = System.Drawing.Color.FromArgb(0, 103, 197);
            title1.Font = new System.Drawing.Font("Arial", 9.75F,
                                                  System.Drawing.FontStyle.Bold,
                                                  System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            title1.Name = "Title1";
            title1.Text = title;
            chart1.Titles.Add(title1);

            ((System.ComponentModel.ISupportInitialize)(chart1)).EndInit();
            return chart1;

        }

        /// <summary>
        /// All rows with 2 cells will have ": " put between each cell,and return
        /// each row with that two-cell data. 
        /// <remarks>This helps build those option lists and relevant details that are
        /// all in rows.</remarks>
        /// </summary>
        public IEnumerable<string> MakeHeaderStyleBullets(SimpleTable table)
        {
            return
                table
                /* use only the rows of two */
                .Where(IS_DECORATEABLE_ROW)
                /* turn the rows into strings */
                .Select(ROW_TO_BULLET);
        }

    }
}
