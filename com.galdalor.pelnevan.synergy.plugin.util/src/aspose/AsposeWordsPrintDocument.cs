/*
 * Prints a document through the print system, as AsposeWordsUtil.ShowPrintPreview hands it to the
 * preview dialog: one printed page per document page, from FromPage to ToPage when the printer
 * settings ask for some pages and all pages otherwise. Each page is drawn with
 * Document.RenderToScale, scaled down to fit the printed page when it is larger.
 */
using System;
using System.Drawing.Printing;
using Aspose.Words;

namespace com.galdalor.pelnevan.synergy.plugin.util.aspose {
    public class AsposeWordsPrintDocument : PrintDocument {

        private readonly Document document;
        private int currentPage;
        private int lastPage;

        public AsposeWordsPrintDocument(Document document) {
            this.document = document;
        }

        protected override void OnBeginPrint(PrintEventArgs e) {
            base.OnBeginPrint(e);
            bool somePages = PrinterSettings.PrintRange == PrintRange.SomePages;
            currentPage = somePages ? PrinterSettings.FromPage : 1;
            lastPage    = somePages ? PrinterSettings.ToPage : document.PageCount;
        }

        protected override void OnPrintPage(PrintPageEventArgs e) {
            base.OnPrintPage(e);
            // Page bounds are in hundredths of an inch, the document's pages in points (72 to the inch).
            var size    = document.GetPageInfo(currentPage - 1).SizeInPoints;
            float scale = Math.Min(1f, Math.Min(e.PageBounds.Width * 0.72f / size.Width, e.PageBounds.Height * 0.72f / size.Height));
            document.RenderToScale(currentPage - 1, e.Graphics, 0, 0, scale);
            currentPage++;
            e.HasMorePages = currentPage <= lastPage;
        }
    }
}
