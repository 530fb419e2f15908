/*
 * Sets custom properties, finds field runs and opens a print preview for a word-processing
 * document. The preview wraps the document in AsposeWordsPrintDocument, sets the page range from 1
 * to the document's page count and shows it in PrintPreviewDialogEx. Any failure while the preview
 * is being built or shown goes to that dialog's shared error handler.
 */
using System;
using Aspose.Words;
using Aspose.Words.Properties;
using Aspose.Words.Rendering;
using Aspose.Words.Fields;
using System.Windows.Forms;
using System.Drawing.Printing;
using com.galdalor.pelnevan.synergy.plugin.util.print;

namespace com.galdalor.pelnevan.synergy.plugin.util.aspose {
    public class AsposeWordsUtil {

        private static AsposeWordsUtil  awuInstance = null;
        private static object           objLock     = new object();
        public  static AsposeWordsUtil  Instance {
            get {
                lock (objLock) {
                    if (awuInstance == null) {
                        awuInstance = new AsposeWordsUtil();
                    }
                    return awuInstance;
                }
            }
        }
        private AsposeWordsUtil() { }

        /// <summary>
        /// Returns true only when an existing custom property was overwritten; a missing property
        /// is added and false is still returned, as it is for null arguments.
        /// </summary>
        public bool SetDocumentProperty(Document doc, string propertyName, string propertyValue) {
            bool bProp = false;
            if (doc != null && propertyName != null && propertyValue != null) {
                DocumentProperty docProp = doc.CustomDocumentProperties[propertyName];
                if (docProp != null) {
                    docProp.Value = propertyValue;
                    bProp = true;
                } else {
                    doc.CustomDocumentProperties.Add(propertyName, propertyValue);
                }
            }
            return bProp;
        }

        public Run FindFieldRun(Document doc, string fieldName) {
            // For each field start, every following sibling is scanned, and the first run whose
            // whole text equals the name is returned; null means no such run.
            NodeList nodes = doc.SelectNodes("//FieldStart");
            if (nodes != null) {
                foreach(Node node in nodes) {
                    FieldStart fieldStart = node as FieldStart;
                    if (fieldStart != null) {
                        for (Node nodeNext = fieldStart.NextSibling; nodeNext != null; nodeNext = nodeNext.NextSibling) {
                            if (nodeNext is Run) {
                                Run runDoc = (Run)nodeNext;
                                if (runDoc.Text.CompareTo(fieldName) == 0) {
                                    return runDoc;
                                }
                            }
                        }
                    }
                }
            }
            return null;
        }

        public DialogResult ShowPrintPreview(Document doc, string strDocumentName) {
            return ShowPrintPreview(null, doc, strDocumentName);
        }

        public DialogResult ShowPrintPreview(IWin32Window owner, Document doc, string documentName) {
            // Abort is returned when the document is null or when building or showing the preview
            // throws; otherwise the dialog's own result is returned.
            DialogResult dlgResult = DialogResult.Abort;
            if (doc != null) {
                try {
                    using (PrintPreviewDialogEx ppDialog = new PrintPreviewDialogEx()) {
                        ppDialog.Document                = new AsposeWordsPrintDocument(doc);
                        if (documentName != null) {
                            ppDialog.Document.DocumentName = documentName;
                        }
                        // Must come after Document is set, since SetDefaultPrinterSettings does
                        // nothing while the dialog has no document.
                        ppDialog.SetDefaultPrinterSettings(doc.PageCount);
                        dlgResult = ppDialog.ShowDialog(owner);
                    }
                } catch (Exception exception) {
                    PrintPreviewDialogEx.HandlePrintingError(exception);
                }
            }
            return dlgResult;
        }
    }
}
