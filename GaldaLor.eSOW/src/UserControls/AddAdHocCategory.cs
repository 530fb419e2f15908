/*
 * Adds an ad hoc exclusion (actingFor 1) or assumption (actingFor 2): the user names its category
 * (one of the library's or a new one) and writes its text. The item is saved to the user's ad hoc
 * library and added to the project's list on the Exceptions tab.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;

namespace GaldaLor.eSOW.UserControls
{
    /// <summary>
    /// A dialog that validates a category and text and saves them as one new ad hoc row. It then
    /// hands the row's id to the parent exceptions control and closes with OK, but only after both
    /// steps succeed.
    /// </summary>
    public class AddAdHocCategory : Form
    {
        private readonly ExclusionInclusionManager manager;
        /// <summary>
        /// Only the value 1 selects the exclusion tables and labels. Any other value, not just 2,
        /// falls through to the assumption branch.
        /// </summary>
        private readonly int actingFor;
        /// <summary>
        /// After a successful save, this control receives the new id through AddRecords.
        /// </summary>
        private readonly ucProjectExceptions parentControl;
        private readonly Common oCommon = new Common();
        private readonly ComboBox cmbCategory = new ComboBox { Dock = DockStyle.Fill, Name = "cmbCategory" };
        private readonly TextBox txtText = new TextBox { Dock = DockStyle.Fill, Multiline = true, ScrollBars = ScrollBars.Vertical, Name = "txtText" };

        public AddAdHocCategory(ExclusionInclusionManager manager, int actingFor, ucProjectExceptions parentControl)
        {
            this.manager = manager;
            this.actingFor = actingFor;
            this.parentControl = parentControl;
            string kind = actingFor == 1 ? "Exclusion" : "Assumption";
            Text = "Add Ad Hoc " + kind;
            Size = new Size(460, 300);
            StartPosition = FormStartPosition.CenterParent;
            MinimizeBox = MaximizeBox = false;
            Icon = Common.ConvertIntoIconFromImage(Properties.Resources.dollaricon_short);

            TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, RowCount = 3, Padding = new Padding(6) };
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 90));
            table.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            table.RowStyles.Add(new RowStyle(SizeType.Absolute, 30));
            table.RowStyles.Add(new RowStyle(SizeType.Percent, 100));
            table.RowStyles.Add(new RowStyle(SizeType.Absolute, 36));
            table.Controls.Add(new Label { Text = "Category:", AutoSize = true, Anchor = AnchorStyles.Left }, 0, 0);
            table.Controls.Add(cmbCategory, 1, 0);
            table.Controls.Add(new Label { Text = kind + ":", AutoSize = true, Anchor = AnchorStyles.Left }, 0, 1);
            table.Controls.Add(txtText, 1, 1);
            Button btnOK = new Button { Text = "Add", Name = "btnOK" };
            // Only Cancel carries a DialogResult, so it closes the dialog by itself. Add has none,
            // which keeps the form open on a validation warning or an exception until btnOK_Click
            // sets OK.
            Button btnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel };
            btnOK.Click += btnOK_Click;
            FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Fill, FlowDirection = FlowDirection.RightToLeft };
            buttons.Controls.AddRange(new Control[] { btnCancel, btnOK });
            table.Controls.Add(buttons, 1, 2);
            Controls.Add(table);
            // Because txtText does not set AcceptsReturn, pressing Enter in it triggers Add rather
            // than starting a new line.
            AcceptButton = btnOK;
            CancelButton = btnCancel;

            IEnumerable<DataRow> library = actingFor == 1 ? manager.ExclusionDataTable.Rows.Cast<DataRow>() : manager.AssumptionDataTable.Rows.Cast<DataRow>();
            // The choices are the distinct category values already in the library table, and the
            // default DropDown style still lets the user type a new one. Distinct compares
            // case-sensitively, so "Travel" and "travel" would both be listed.
            cmbCategory.Items.AddRange(library.Select(r => Convert.ToString(r["category"])).Distinct().ToArray());
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            try
            {
                // Both values are trimmed, so input made only of spaces counts as empty and is
                // rejected below.
                string category = cmbCategory.Text.Trim();
                string text = txtText.Text.Trim();
                if (category == "" || text == "")
                {
                    eSOWMessageBox.Show("Please enter the category and the text.", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
                // One new GUID string is used both as the library row's id and as the record id
                // passed to the parent, which ties the two together.
                string id = Guid.NewGuid().ToString();
                if (actingFor == 1)
                {
                    // The new row is appended to the table the manager returns, and that same
                    // table is passed back to be saved.
                    adhocexclusions.adhocexclusionDataTable table = manager.GetAdHocExclusionData();
                    adhocexclusions.adhocexclusionRow row = table.NewadhocexclusionRow();
                    row.id = id;
                    row.category = category;
                    row.text = text;
                    table.AddadhocexclusionRow(row);
                    manager.SaveAdHocExclusionData(table);
                }
                else
                {
                    adhocassumptions.adhocassumptionDataTable table = manager.GetAdHocAssumptionData();
                    adhocassumptions.adhocassumptionRow row = table.NewadhocassumptionRow();
                    row.id = id;
                    row.category = category;
                    row.text = text;
                    table.AddadhocassumptionRow(row);
                    manager.SaveAdHocAssumptionData(table);
                }
                // This runs only after the save has returned without throwing, so a failed save
                // never adds a project record.
                parentControl.AddRecords(new List<string> { id }, actingFor, category);
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                // The failure is logged but no message is shown here, and the dialog stays open
                // with the user's input.
                oCommon.WriteExceptionLog(ex);
            }
        }
    }
}
