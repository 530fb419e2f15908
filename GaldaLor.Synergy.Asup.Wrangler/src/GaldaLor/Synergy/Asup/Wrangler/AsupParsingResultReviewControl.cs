/*
 * Shows one or two report summaries and their parsing messages: each property setter pushes its
 * value into read-only text boxes or into the binding source behind the grid, and setting null
 * blanks those boxes. Clear sets all three properties to null. The grid's cell-formatting handler
 * reads the stored message sequence by row index, so the field and the bound rows must stay in the
 * same order.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;

using GaldaLor.Synergy.Asup.Parsing;

namespace GaldaLor.Synergy.Asup.Wrangler
{
    public partial class AsupParsingResultReviewControl : UserControl, IHelpUsersReviewAsupParsingResults
    {
        private AsupDetails asup1;
        private AsupDetails asup2;
        /// <summary>
        /// The same sequence is handed to the binding source, so grid row N and element N here
        /// describe the same message.
        /// </summary>
        private IEnumerable<AsupParsingMessage> messages;

        public AsupParsingResultReviewControl()
        {
            InitializeComponent();
        }

        public AsupDetails Asup1Details
        {
            get { return this.asup1; }
            set
            {
                asup1 = value;
                if (value != null)
                {
                    textAsupID1.Text = value.AsupID;
                    textHost1.Text = String.Format("{0} ({1})", value.HostName, value.HostSerial);
                    // Subject and date come only from the first report, and a null subject leaves
                    // the previous text in place.
                    if (value.Subject != null)
                    {
                        textSubject.Text = value.Subject;
                    }
                    if (value.Date != null)
                    {
                        DateTime date = value.Date;
                        // Uses the current culture's short date pattern and drops the time of day.
                        textDate.Text = date.ToShortDateString();
                    }
                }
                else
                {
                    // All four boxes are blanked, including subject and date, which only the first
                    // report fills.
                    textAsupID1.Text = string.Empty;
                    textHost1.Text = string.Empty;
                    textSubject.Text = string.Empty;
                    textDate.Text = string.Empty;
                }
            }
        }

        public AsupDetails Asup2Details
        {
            get { return this.asup2; }
            set
            {
                asup2 = value;
                if (value != null)
                {
                    textAsupID2.Text = value.AsupID;
                    textHost2.Text = String.Format("{0} ({1})", value.HostName, value.HostSerial);
                }
                else
                {
                    textAsupID2.Text = string.Empty;
                    textHost2.Text = string.Empty;
                }
            }
        }

        /// <summary>
        /// Messages may be null before they are populated from ASUP parsing output, and
        /// they may be empty if no difference were found and logged.
        /// </summary>
        public IEnumerable<AsupParsingMessage> Messages
        {
            get { return this.messages; }
            set 
            { 
                this.messages = value;
                // The binding source drives the grid rows, so null here empties the grid.
                this.simpleAsupMessageBindingSource.DataSource = value;
                if (value != null)
                {
                    // The resize is posted to run after binding has built the rows, so wrapped
                    // Message text gets full row height. BeginInvoke needs the control's window
                    // handle to exist.
                    if (this.IsHandleCreated)
                    {
                        this.BeginInvoke((MethodInvoker)(() => this.dataGridView1.AutoResizeRows()));
                    }
                    else
                    {
                        this.dataGridView1.AutoResizeRows();
                    }
                }
            }
        }

        public void Clear()
        {
            this.Asup1Details = null;
            this.Asup2Details = null;
            this.Messages = null; // We don't confirm whether the User wants to clear this or not.
        }

        /// <summary>
        /// ColumnIndex is the position in the Columns collection, not the display order, so user
        /// column reordering does not move this check off Level.
        /// </summary>
        private void DataGridView1_CellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            // Only color our Status text (and not Component text)
            if (e.ColumnIndex == 2)
            {
                // ElementAt walks the sequence up to RowIndex unless it is a list, once per
                // painted cell.
                switch (messages.ElementAt(e.RowIndex).Level)
                {
                    case AsupParsingMessage.WarningLevel.Info:
                        e.CellStyle.ForeColor = System.Drawing.Color.Orange;
                        break;
                    // Pedantic and Warning share one colour, and levels not listed keep the
                    // default colour.
                    case AsupParsingMessage.WarningLevel.Pedantic:
                        e.CellStyle.ForeColor = System.Drawing.Color.OrangeRed;
                        break;
                    case AsupParsingMessage.WarningLevel.Warning:
                        e.CellStyle.ForeColor = System.Drawing.Color.OrangeRed;
                        break;
                    case AsupParsingMessage.WarningLevel.Error:
                        e.CellStyle.ForeColor = System.Drawing.Color.Red;
                        break;
                    default:
                        // Do nothing
                        break;
                }
            }
        }

    }
}
