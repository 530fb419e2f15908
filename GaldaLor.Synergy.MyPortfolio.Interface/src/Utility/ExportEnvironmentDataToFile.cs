/*
 * Turns the environmental summary view model into a document from a fixed letter template. Saving
 * asks for a file and writes Word or PDF, while printing builds the same document in memory for a
 * preview. Every call creates a new ExportDocumentEngine, so no engine state carries over between
 * exports.
 */
using System;
using Aspose.Words;
using Microsoft.Win32;
using GaldaLor.Synergy.MyPortfolio.Interface.ViewModel;
using com.galdalor.pelnevan.synergy.plugin.util.aspose;

namespace GaldaLor.Synergy.MyPortfolio.Interface.Utility {
    public class ExportEnvironmentDataToFile {
        // Environmental template file
        private const String TemplateFileName = "EnvironmentalsTemplate_en_Letter.doc";

        private EnvironmentalSummaryViewModel environmentalSummaryViewModel;

        public ExportEnvironmentDataToFile(EnvironmentalSummaryViewModel environmentalSummaryViewModel) {
            this.environmentalSummaryViewModel = environmentalSummaryViewModel;
        }

        public void ExportDataToFile() {
            SaveFileDialog sfd = new SaveFileDialog();
            sfd.Title = "Export to File...";
            sfd.Filter = "Word document (*.doc)|*.doc|PDF (*.pdf)|*.pdf";

            // ShowDialog returns a nullable bool, so cancelling or closing the dialog exports
            // nothing.
            if (sfd.ShowDialog() == true) {
                // FilterIndex is one-based and follows the filter order, so 1 is Word and 2 is
                // PDF; any extension typed into the file name does not change the format.
                switch (sfd.FilterIndex) {
                    case 1: {
                            ExportDocumentEngine exportWordDocEngine = new ExportDocumentEngine(this.environmentalSummaryViewModel, TemplateFileName);
                            exportWordDocEngine.ExportToWord(sfd.FileName);
                            break;
                        }
                    case 2: {
                            ExportDocumentEngine exportPDFEngine = new ExportDocumentEngine(this.environmentalSummaryViewModel, TemplateFileName);
                            exportPDFEngine.ExportToPDF(sfd.FileName);
                            break;
                        }

                    default:
                        break;
                }
            }


        }

        public void Print() {

            ExportDocumentEngine exportPDFEngine = new ExportDocumentEngine(this.environmentalSummaryViewModel, TemplateFileName);

            // The document is built in memory and never saved before the preview shows it.
            Document wordDocument = exportPDFEngine.BuildDocument();

            AsposeWordsUtil.Instance.ShowPrintPreview(wordDocument, "Environmental Summary");
        }
    }
}
