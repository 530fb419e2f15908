/*
 * Extends the standard print preview dialog with its own Page Setup and Print buttons at the front
 * of the tool strip, in place of the built-in print button. Both buttons read and write the
 * Document's printer and page settings, and Page Setup redraws the preview after a change.
 * Exceptions from them, and from callers such as AsposeWordsUtil, are shown by the static
 * HandlePrintingError. When shown, the dialog resizes itself to a centered part of the screen's
 * working area.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Printing;
using System.Drawing;
using System.Resources;

namespace com.galdalor.pelnevan.synergy.plugin.util.print {
    public class PrintPreviewDialogEx : PrintPreviewDialog {

        ToolStripButton pageSetup;
        ToolStripButton print;

        public PrintPreviewDialogEx() {
            Shown += new EventHandler(Handle_Shown);
            SetupToolStrip();
            Name = "ppvDialog";
            UseAntiAlias = true;
            PrintPreviewControl.Columns = 1;
            PrintPreviewControl.StartPage = 0;
        }

        /// <summary>
        /// Call after Document is set: pages 1 to pageCount become both the allowed range and the
        /// selected range that the print dialog's page fields use.
        /// </summary>
        public void SetDefaultPrinterSettings(int pageCount) {
            if (Document != null && Document.PrinterSettings != null) {
                Document.PrinterSettings.MinimumPage    = 1;
                Document.PrinterSettings.MaximumPage    = pageCount;
                Document.PrinterSettings.FromPage       = 1;
                Document.PrinterSettings.ToPage         = pageCount;
            }
        }

        private void SetupToolStrip() {
            ToolStrip tsPrint = null;
            // Runs from the constructor, so it relies on the base dialog having built its tool
            // strip already; if none is found, no buttons are added.
            foreach (Control ctrl in Controls) {
                if (ctrl is ToolStrip) {
                    tsPrint = (ToolStrip) ctrl;
                    break;
                }
            }

            if (tsPrint != null) {
                pageSetup = new ToolStripButton("Page &Setup");
                pageSetup.ToolTipText = "Page Setup";
                pageSetup.Name = "PageSetup";
                pageSetup.Click += new EventHandler(PageSetup_Click);

                print = new ToolStripButton("&Print");
                print.ToolTipText = "Print";
                print.Name = "btnPrint";
                print.Click += new EventHandler(Print_Click);

                // The first item is read before the inserts shift it. It is treated as the
                // built-in print button: the new Print button reuses its image and style, and it
                // is then hidden.
                ToolStripButton tsbPrint = tsPrint.Items[0] as ToolStripButton;

                tsPrint.Items.Insert(0, pageSetup);
                tsPrint.Items.Insert(1, print);

                if (tsbPrint != null) {
                    print.Image = tsbPrint.Image;
                    print.DisplayStyle = tsbPrint.DisplayStyle;
                    tsbPrint.Visible = false;
                }
            }
        }

        private void Handle_Shown(object sender, EventArgs e) {
            Rectangle workingArea = Screen.FromControl(this).WorkingArea;
            // Takes 23% / 54% of the width and 4% / 92% of the height, which centers the window; a
            // 1920 by 1040 working area gives x 441, y 41, width 1036 and height 956.
            SetDesktopBounds((int)(workingArea.Width * 0.23), (int)(workingArea.Height * 0.04), (int)(workingArea.Width * 0.54), (int)(workingArea.Height * 0.92));
            PrintPreviewControl.InvalidatePreview();
        }

        private void PageSetup_Click(object sender, EventArgs e) {
            try {
                PageSetupDialog setupDlg        = new PageSetupDialog();
                setupDlg.PageSettings           = Document.DefaultPageSettings;
                setupDlg.PrinterSettings        = Document.PrinterSettings;

                DialogResult dr = setupDlg.ShowDialog(this);
                if (dr == DialogResult.OK) {
                    // Settings are copied back only on OK, and the preview is rebuilt so the new
                    // page layout shows.
                    Document.PrinterSettings    = setupDlg.PrinterSettings;
                    Document.DefaultPageSettings = setupDlg.PageSettings;
                    PrintPreviewControl.InvalidatePreview();
                }
            } catch (Exception exception) {
                HandlePrintingError(exception);
            }
        }

        private void Print_Click(object sender, EventArgs e) {
            try {
                PrintDialog printDlg                = new PrintDialog();
                printDlg.Document                   = Document;
                printDlg.AllowCurrentPage           = false;
                printDlg.AllowSelection             = false;
                printDlg.AllowSomePages             = true;
                printDlg.PrinterSettings            = Document.PrinterSettings;

                if (printDlg.ShowDialog(this) == DialogResult.OK) {
                    Document.PrinterSettings        = printDlg.PrinterSettings;
                    Document.Print();
                    // Resetting the range after printing makes the next Print dialog start from
                    // all pages rather than the last chosen range.
                    Document.PrinterSettings.PrintRange = PrintRange.AllPages;
                }
            } catch (Exception exception) {
                HandlePrintingError(exception);
            }
        }

        public static void HandlePrintingError(Exception ex) {
            // In the format string, {0} is the exception's full type name, {1} its message and {2}
            // the newline.
            string message = string.Format("An error occurred while printing.  Your printer may be unavailable.{2}" + "Please check your printer and try again.{2}{2}" + "Exception:  {0}{2}{2}{1}", ex.GetType().FullName, ex.Message, Environment.NewLine);
            MessageBox.Show(message, "GaldaLor Synergy - Printing Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
        }

        private void InitializeComponent() {
            this.SuspendLayout();
            // 
            // PrintPreviewDialogEx
            // 
            this.ClientSize = new System.Drawing.Size(400, 300);
            this.Name = "PrintPreviewDialogEx";
            this.ResumeLayout(false);
        }
    }
}
