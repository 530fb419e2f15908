/*
 * Tells the user about an exception: its message, and the messages of its inner exceptions under
 * Details. The full record is in the day's exception log (Common.WriteExceptionLog).
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GaldaLor.eSOW.Library
{
    public class ExceptionDialog : Form
    {
        private readonly Label lblMessage = new Label { Dock = DockStyle.Top, Height = 48, Padding = new Padding(8) };
        private readonly TextBox txtDetails = new TextBox { Dock = DockStyle.Fill, Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Vertical };

        public ExceptionDialog()
        {
            Text = Common.ProjectNameWithoutVersion;
            Size = new Size(480, 260);
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = false;
            Button btnOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
            AcceptButton = btnOK;
            Controls.AddRange(new Control[] { txtDetails, lblMessage, btnOK });
        }

        /// <summary>
        /// Shows ex in the dialog (the caller then shows the dialog).
        /// </summary>
        public void ThrowSESException(Exception ex)
        {
            lblMessage.Text = ex.Message;
            txtDetails.Text = "Details:";
            for (Exception inner = ex.InnerException; inner != null; inner = inner.InnerException)
            {
                txtDetails.AppendText(Environment.NewLine + inner.Message);
            }
        }
    }
}
