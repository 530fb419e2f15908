/*
 * The encrypt utility: encrypts a plain XML file into the data file format (EncryptDecrypt), or
 * decrypts a data file back to XML, writing the result to a file the user chooses.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;

namespace GaldaLor.eSOW
{
    /// <summary>
    /// The form is a small dialog. It holds two path boxes, and its two buttons run the encrypt or
    /// decrypt step on those paths.
    /// </summary>
    public class EncryptDecryptForm : Form
    {
        /// <summary>
        /// The source path is read by Run exactly as typed or as picked in the browse dialog.
        /// </summary>
        private readonly TextBox txtSource = new TextBox { Dock = DockStyle.Fill, Name = "txtSource" };
        private readonly TextBox txtDestination = new TextBox { Dock = DockStyle.Fill, Name = "txtDestination" };
        /// <summary>
        /// A Common instance is kept because WriteExceptionLog is called on an instance, not
        /// statically.
        /// </summary>
        private readonly Common oCommon = new Common();

        public EncryptDecryptForm()
        {
            Text = Common.ProjectNameWithoutVersion + " - Encrypt / Decrypt";
            Size = new Size(520, 170);
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = false;
            // The columns are a fixed 80-pixel label, a text box that takes all remaining width,
            // and a 40-pixel browse button.
            TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 3, RowCount = 3, Padding = new Padding(6) };
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 80));
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 40));
            // AddFileRow adds three controls that fill the cells from left to right. Its call
            // order therefore puts Source in row 0 and Destination in row 1.
            AddFileRow(table, "Source:", txtSource, false);
            AddFileRow(table, "Destination:", txtDestination, true);
            Button btnEncrypt = new Button { Text = "Encrypt", Name = "btnEncrypt", AutoSize = true };
            Button btnDecrypt = new Button { Text = "Decrypt", Name = "btnDecrypt", AutoSize = true };
            btnEncrypt.Click += (s, e) => Run(true);
            btnDecrypt.Click += (s, e) => Run(false);
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoSize = true };
            buttons.Controls.AddRange(new Control[] { btnEncrypt, btnDecrypt });
            // The button panel is placed in column 1, row 2, directly under the two text boxes.
            table.Controls.Add(buttons, 1, 2);
            Controls.Add(table);
        }

        /// <summary>
        /// The save flag picks a SaveFileDialog for the destination and an OpenFileDialog for the
        /// source. Both use the same XML-first filter.
        /// </summary>
        private static void AddFileRow(TableLayoutPanel table, string label, TextBox box, bool save)
        {
            Button browse = new Button { Text = "...", Dock = DockStyle.Fill };
            browse.Click += (s, e) =>
            {
                // The using block disposes of the dialog after each browse.
                using (FileDialog dialog = save ? (FileDialog)new SaveFileDialog() : new OpenFileDialog())
                {
                    dialog.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*";
                    // If the dialog is cancelled, the box keeps its earlier text.
                    if (dialog.ShowDialog() == DialogResult.OK) box.Text = dialog.FileName;
                }
            };
            table.Controls.Add(new Label { Text = label, AutoSize = true, Anchor = AnchorStyles.Left });
            table.Controls.Add(box);
            table.Controls.Add(browse);
        }

        /// <summary>
        /// The encrypt flag selects EncryptFile or DecryptFile. Both take the two paths from the
        /// text boxes unchecked.
        /// </summary>
        private void Run(bool encrypt)
        {
            try
            {
                if (encrypt)
                {
                    EncryptDecrypt.EncryptFile(txtSource.Text, txtDestination.Text);
                }
                else
                {
                    EncryptDecrypt.DecryptFile(txtSource.Text, txtDestination.Text);
                }
                // This is reached only when the call returns without throwing. Any failure skips
                // the message and is passed to the exception log instead.
                eSOWMessageBox.Show((encrypt ? "Encrypted" : "Decrypted") + " file written to " + txtDestination.Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                oCommon.WriteExceptionLog(ex);
            }
        }
    }
}
