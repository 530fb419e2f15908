/*
 * Modal error window, filled in by ThrowSESException, that lets the user mail a report or dismiss
 * it.
 */
using System;
using System.Windows.Forms;

namespace BRANOVEL.BML
{
    public partial class ExceptionDialog : Form
    {
        private string mailAddress = null;

        public ExceptionDialog()
        {
            InitializeComponent();
        }

        private void ExceptionDialog_Load(object sender, EventArgs e)
        {
           
        }

        /// <summary>
        /// The label shows the outer message, while the text box shows the innermost message plus
        /// the outer source and target site; an empty helpdesk address disables Send Report.
        /// </summary>
        public void ThrowSESException(Exception ex)
        {
            this.lblUserException.Text = ex.Message;
            this.txtException.Text = GetUserExceptionString(ex) + "\r\n\r\nSource:  " + ex.Source + "  " + ex.TargetSite + "\r\n\r\n\r\n\r\n" + "If the problem persists, please contact system administrator.";

            mailAddress = PathManager.getTagValue("helpdeskmailaddress");
            if (mailAddress == "")
            {                
                btnSendRepot.Enabled = false;
                return;
            }
            else
                btnSendRepot.Enabled = true;

        }

        private void btnSendRepot_Click(object sender, EventArgs e)
        {
            // Process.Start on a mailto link opens the default mail client with the text as the
            // body, and the dialog then closes.
            string url = "mailto:" + mailAddress + "?Subject=BRANOVEL Exception Log&body=" + Uri.EscapeDataString(txtException.Text.Trim());
            System.Diagnostics.Process.Start(url);
            this.Close();

        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private string GetUserExceptionString(Exception ex)
        {
            string exceptionString = "";
            // Each pass overwrites the string, so the innermost message is returned.
            for (Exception exc = ex; exc != null; exc = exc.InnerException)
            {
                exceptionString = exc.Message;
                
            }

            return exceptionString;
        }
    }
}
