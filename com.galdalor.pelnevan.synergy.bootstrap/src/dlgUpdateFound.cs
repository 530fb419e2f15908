/*
 * Shows an update notice for one component as an HTML page, with an OK button and, unless the
 * update is forced, a Cancel button. The constructor only stores the values, and initComponent
 * must be called before the form is shown. This lets the dialog be constructed off the UI thread
 * and built on it later. The Load handler fills one of two resource message templates with the
 * same five values.
 */
using System;
using System.Windows.Forms;
using com.galdalor.pelnevan.synergy.bootstrap.Properties;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public partial class dlgUpdateFound : Form
    {
        private bool bForceUpdate;
        private string strComponent = string.Empty;
        private string strOldVersion = string.Empty;
        private string strNewVersion = string.Empty;
        private string strNotesURL = string.Empty;

        public dlgUpdateFound(string component, string oldVersion,
            string newVersion, bool forceUpdate, string notesURL)
        {
            bForceUpdate = forceUpdate;
            strComponent = component;
            strOldVersion = oldVersion;
            strNewVersion = newVersion;
            strNotesURL = notesURL;
        }

        internal void initComponent()
        {
            InitializeComponent();
            // Script errors in the HTML messages are kept from showing their own popups.
            wbMessages.ScriptErrorsSuppressed = true;
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.OK;
            Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            Close();
        }

        private void dlgUpdateFound_Load(object sender, EventArgs e)
        {
            string strFormat = "rgb({0},{1},{2})";
            // The form's background color is passed as a CSS rgb() string, for example
            // rgb(240,240,240), so the page can match the dialog.
            string strBackColor = string.Format(strFormat,
                this.BackColor.R, this.BackColor.G, this.BackColor.B);
            // Notes text is built only when a URL was given; otherwise placeholder {4} is empty.
            string strNotesPage = (strNotesURL.Length > 0) ? string.Format(
                Resources.MSG_NOTES_URL, strNotesURL) : string.Empty;

            // This order fixes the template placeholders: {0} new version, {1} component, {2} old
            // version, {3} background color, {4} notes text.
            string[] arrMsg = new string[] { strNewVersion, strComponent,
                strOldVersion, strBackColor, strNotesPage };

            if (bForceUpdate)
            {
                this.Text = Resources.TITLE_FORCE_UPDATE;
                wbMessages.DocumentText = string.Format(
                    Resources.MSG_FORCE_UPDATE, arrMsg);

                this.btnCancel.Visible = false;
                this.btnCancel.Enabled = false;
                // Clearing CancelButton stops the Escape key from dismissing the forced dialog
                // with Cancel.
                this.CancelButton = null;
            }
            else
            {
                this.Text = Resources.TITLE_UPDATE_FOUND;
                wbMessages.DocumentText = string.Format(
                    Resources.MSG_UPDATE_FOUND, arrMsg);
            }
        }
    }
}
