/*
 * Builds a report by loading a Word template from a DocumentTemplates folder beside the assembly,
 * writing the portfolio's environmental totals into named document properties, and mail-merging
 * the per-item environmental rows into the template. The constructor resolves the template path
 * once. BuildDocument then loads, fills and refreshes the document, and the two export methods
 * only differ in how they save it. Each export builds a fresh document, so the view model is read
 * when exporting, not when the engine is constructed.
 */
using System;
using System.IO;
using Aspose.Words;
using com.galdalor.pelnevan.synergy.plugin.util.aspose;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using GaldaLor.Synergy.MyPortfolio.Model;
using GaldaLor.Synergy.Common.Utility;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility
{
    /// <summary>
    /// Used to export a word/pdf report for the user.  This will create a document using a word template stored in
    /// DocumentTemplates and replace the field values and mail-merge with the data in EnvironmentalSummaryViewModel.
    /// </summary>
    public class ExportDocumentEngine
    {
        // store our environmental data from the portfolio here.
        private EnvironmentalSummaryViewModel environmentalSummaryViewModel;
        /// <summary>
        /// Holds the absolute template path resolved by the constructor, not the bare file name the
        /// caller passed.
        /// </summary>
        private string templateFileName;

        /// <summary>
        /// NOTE: The template filename is EXPECTED to exist in the DocumentTemplates relative folder.
        /// 
        /// example:  new ExportDocumentEngine(environmentalSummaryViewModel, "Synergy_2012_Template.doc");
        /// </summary>
        /// <param name="environmentalSummaryViewModel">Environmental summary view model with data for report generation</param>
        /// <param name="templateFileName">File name for the template stored in the relative DocumentTemplates folder.</param>
        public ExportDocumentEngine(EnvironmentalSummaryViewModel environmentalSummaryViewModel, string templateFileName)
        {
            // setup our template.
            this.environmentalSummaryViewModel = environmentalSummaryViewModel;
            // The path is only resolved here; the file is first opened in BuildDocument, so a
            // missing template shows up at export time.
            this.templateFileName = GetFullTemplatePath(templateFileName);
        }


        /// <summary>
        /// Resolves against the assembly's location rather than the working directory, e.g. an
        /// assembly in C:\App with "Report.doc" gives C:\App\DocumentTemplates\Report.doc.
        /// </summary>
        private string GetFullTemplatePath(string filename)
        {
            // EscapedCodeBase is a file URI, so it is parsed as a Uri and LocalPath turns it back
            // into a filesystem path with escapes such as %20 decoded.
            var exeCodeBase = new Uri(GetType().Assembly.EscapedCodeBase);
            string directoryName = Path.GetDirectoryName(exeCodeBase.LocalPath);
            string directoryPath = Path.Combine(directoryName, "DocumentTemplates");
            return Path.Combine(directoryPath, filename);
        }

        public Document BuildDocument()
        {
            // Loading the template on every call yields a new in-memory document and leaves the
            // template file itself untouched.
            var xml = new Document(templateFileName);
            CopyEnvironmentalSummary(xml);
            // Runs after the properties and merge are applied so that template fields referring to
            // those values are refreshed before saving.
            xml.UpdateFields();
            return xml;
        }

        /// <summary>
        /// Property names here must match the names the template refers to, and the merge table is
        /// named "Environmentals" to match its repeating region.
        /// </summary>
        private void CopyEnvironmentalSummary(Document doc)
        {
            // copy the values from environmental summary into our document fields.
            AsposeWordsUtil wordsUtil = AsposeWordsUtil.Instance;
            // Numbers are converted with ToString, so they follow the current culture's
            // formatting.
            wordsUtil.SetDocumentProperty(doc, "_TotalAmps",         environmentalSummaryViewModel.TotalAmps.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalInrush",       environmentalSummaryViewModel.TotalInrush.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalWatts",        environmentalSummaryViewModel.TotalWatts.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalVA",           environmentalSummaryViewModel.TotalVA.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalRU",           environmentalSummaryViewModel.TotalRackUnits.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalOutlets",      environmentalSummaryViewModel.TotalOutlets.ToString());
            wordsUtil.SetDocumentProperty(doc, "_TotalBTU",          environmentalSummaryViewModel.TotalBTU.ToString());      
            // Weight is the only value carrying its unit, e.g. a weight of 120 with unit text lbs
            // becomes "120 lbs".
            wordsUtil.SetDocumentProperty(doc, "_TotalWeight",       string.Format("{0} {1}", environmentalSummaryViewModel.TotalWeight, environmentalSummaryViewModel.GetSelectedResultUnitType));
            wordsUtil.SetDocumentProperty(doc, "_TotalQuantity",     environmentalSummaryViewModel.TotalQuantity.ToString());


            // populate our mailmerge field on the word template
            doc.MailMerge.ExecuteWithRegions(environmentalSummaryViewModel.Environmentals.ToDataTable("Environmentals"));
        }
   
        /// <summary>
        /// Exports the environmental summary data to the specified filename. Will open in microsoft word without needing
        /// to use pdf viewers.
        /// 
        /// NOTE: filename is full path including filename.
        /// 
        /// Example:  C:\Users\someone\Desktop\TestingFile.doc
        /// </summary>
        /// <param name="strFilename"></param>
        /// <returns></returns>
        public bool ExportToWord(string strFilename)
        {            
            // populate our fields on the environmental template.
            var doc = BuildDocument();

            // save as doc format.
            doc.Save(strFilename);

            // return true on if we created one.
            return true;
        }

        /// <summary>
        /// Exports the report to a pdf specified by filename.  
        /// 
        /// NOTE: filename is full path including filename.
        /// 
        /// Example:  C:\Users\someone\Desktop\TestingFile.pdf
        /// </summary>
        /// <param name="strFilename"></param>
        /// <returns></returns>
        public bool ExportToPDF(string strFilename)
        {
            // Builds exactly as the Word export does; with no catch here, a failure while loading
            // or saving throws instead of returning false.
            var doc = BuildDocument();

            // save as pdf format.
            doc.SaveToPdf(strFilename);

            // return true if we created one.
            return true;
        }
    }
}
