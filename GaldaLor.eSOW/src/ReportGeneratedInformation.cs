/*
 * Builds a dialog that lists generated report files. GeneratedReports takes a '<'-separated list
 * of paths and adds one grid row for each non-empty path, then puts the report count in the group
 * box title. Each row has a type icon, the file name as a link, a folder icon and the full path in
 * a hidden column. Clicking the link opens that stored full path, and clicking the folder icon
 * opens the output folder. The setter must run after the constructor, because it writes into the
 * columns that InitializeComponent creates.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Diagnostics;
using System.IO;

using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Properties;

namespace GaldaLor.eSOW
{
    public class ReportGeneratedInformation : Form
    {
        /// <summary>
        /// Path.GetFullPath resolves this relative to the current directory each time the folder is
        /// opened.
        /// </summary>
        private string outputFile = ReportManager.OUTPUT_FOLDER_PATH;

        public static int width=450, height=55;
        int y = 20, intSequence = 0;

        private DataSet dsReports;
        private String _generatedReports;

        private IContainer components;
        private Button btnNext;
        private DataGridView dataGridView1;
        private GroupBox groupBox1;
        private DataGridViewImageColumn ReportType;
        private DataGridViewLinkColumn ReportsPath;
        private DataGridViewImageColumn Folder;
        private DataGridViewTextBoxColumn Reports;

        #region Constructor

        public ReportGeneratedInformation()
        {
            InitializeComponent();
        }

        public string GeneratedReports
        {
            //To make and display multiple reports.
            get { return _generatedReports; }
            // Splitting "a.doc<b.pdf<" gives "a.doc", "b.pdf" and an empty string, and the empty
            // string is skipped.
            set {
                // Stays -1 when no path produces a row, and otherwise ends as the last row index.
                int i = -1;
                _generatedReports = value;
                foreach (String strPath in value.Split('<'))
                {
                    if (strPath!="")
                    {
                        i = dataGridView1.Rows.Add();
                        string strFullPath;
                        strFullPath = Path.GetFullPath(strPath);
                        dataGridView1.Rows[i].Cells["ReportsPath"].Value = Path.GetFileName(strPath);
                        String fileExtension = Path.GetExtension(strFullPath);
                       
                        // This comparison is case-sensitive, so ".DOC" or ".docx" gets the
                        // fallback icon.
                        if (fileExtension == ".doc")
                        {
                            dataGridView1.Rows[i].Cells["ReportType"].Value = Resources.icon_doc;
                        }
                        else if (fileExtension == ".xls")
                        {
                            dataGridView1.Rows[i].Cells["ReportType"].Value = Resources.csgExcel2007;
                        }
                        else if (fileExtension == ".pdf")
                        {
                            dataGridView1.Rows[i].Cells["ReportType"].Value = Resources.pdf_icon;
                        }
                        else
                        {
                            dataGridView1.Rows[i].Cells["ReportType"].Value = Resources.InfoRed;
                        }
                        
                        dataGridView1.Rows[i].Cells["Folder"].Value = Resources.OpenFolder;

                        // The link cell shows only the file name, and this hidden cell keeps the
                        // full path that the click handler opens.
                        dataGridView1.Rows[i].Cells["Reports"].Value = strFullPath;
                    }
                }
                // For "a.doc<b.pdf", i ends at 1, so the title reads "Number of reports generated:
                // 2".
                if (i < 0)
                {
                    groupBox1.Text = " No Report is generated. ";
                }
                else
                    groupBox1.Text = " Number of reports generated: " + (i + 1) + "  ";
            }
        }

        #endregion
      private void ReportGeneratedInformation_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                e.SuppressKeyPress = true;
            }
        }
        /// <summary>
        /// Column indices follow the AddRange order in InitializeComponent: 0 ReportType, 1
        /// ReportsPath, 2 Folder, 3 Reports. Reordering the columns changes which click does what.
        /// </summary>
        private void dataGridView1_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {
            try
            {
                if (e.ColumnIndex == 1)
                {
                    Process.Start(dataGridView1.Rows[e.RowIndex].Cells["Reports"].Value.ToString());
                }
                if (e.ColumnIndex == 2)
                {
                    Process.Start(Path.GetFullPath(outputFile));
                }
            }
            catch
            {
                // Any failure from either Process.Start call shows this same message, whatever the
                // file type.
                eSOWMessageBox.Show("Unable to find Adobe Acrobat Reader. Please install and perform this operation again.", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        private void btnNext_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void button1_Click(object sender, EventArgs e)
        {
            try
            {
                Process.Start(Path.GetFullPath(outputFile));
            }
            catch
            {
                MessageBox.Show("Folder not found");
            }
        }

        private void ReportGeneratedInformation_Load(object sender, EventArgs e)
        {
            // Runs on Load and replaces the " Reports" title set in InitializeComponent.
            Text = " " + Common.ProjectNameWithoutVersion + " - Reports";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Column headers and row headers are hidden, so each row shows only the icon, the link and
        /// the folder image.
        /// </summary>
        private void InitializeComponent()
        {
            DataGridViewCellStyle alternatingRowsStyle = new DataGridViewCellStyle();
            DataGridViewCellStyle columnHeadersStyle = new DataGridViewCellStyle();
            DataGridViewCellStyle defaultCellStyle = new DataGridViewCellStyle();
            DataGridViewCellStyle rowHeadersStyle = new DataGridViewCellStyle();
            DataGridViewCellStyle reportTypeStyle = new DataGridViewCellStyle();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(ReportGeneratedInformation));
            DataGridViewCellStyle reportsPathStyle = new DataGridViewCellStyle();
            btnNext = new Button();
            dataGridView1 = new DataGridView();
            groupBox1 = new GroupBox();
            ReportType = new DataGridViewImageColumn();
            ReportsPath = new DataGridViewLinkColumn();
            Folder = new DataGridViewImageColumn();
            Reports = new DataGridViewTextBoxColumn();
            ((ISupportInitialize)dataGridView1).BeginInit();
            groupBox1.SuspendLayout();
            SuspendLayout();
            // 
            // btnNext
            // 
            btnNext.BackColor = SystemColors.Control;
            btnNext.FlatStyle = FlatStyle.Popup;
            btnNext.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            btnNext.ForeColor = Color.Black;
            btnNext.Location = new Point(209, 185);
            btnNext.Name = "btnNext";
            btnNext.Size = new Size(75, 25);
            btnNext.TabIndex = 24;
            btnNext.Text = "Ok";
            btnNext.UseVisualStyleBackColor = false;
            btnNext.Click += new EventHandler(btnNext_Click);
            // 
            // dataGridView1
            // 
            dataGridView1.AllowUserToAddRows = false;
            dataGridView1.AllowUserToDeleteRows = false;
            dataGridView1.AllowUserToResizeRows = false;
            alternatingRowsStyle.Padding = new Padding(1);
            dataGridView1.AlternatingRowsDefaultCellStyle = alternatingRowsStyle;
            dataGridView1.BackgroundColor = Color.White;
            dataGridView1.BorderStyle = BorderStyle.None;
            dataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.None;
            columnHeadersStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            columnHeadersStyle.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            columnHeadersStyle.ForeColor = SystemColors.WindowText;
            columnHeadersStyle.SelectionForeColor = SystemColors.HighlightText;
            columnHeadersStyle.WrapMode = DataGridViewTriState.True;
            dataGridView1.ColumnHeadersDefaultCellStyle = columnHeadersStyle;
            dataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridView1.ColumnHeadersVisible = false;
            dataGridView1.Columns.AddRange(new DataGridViewColumn[] {
                ReportType,
                ReportsPath,
                Folder,
                Reports});
            defaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            defaultCellStyle.BackColor = SystemColors.Window;
            defaultCellStyle.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            defaultCellStyle.ForeColor = SystemColors.ControlText;
            defaultCellStyle.SelectionBackColor = Color.White;
            defaultCellStyle.SelectionForeColor = Color.White;
            defaultCellStyle.WrapMode = DataGridViewTriState.False;
            dataGridView1.DefaultCellStyle = defaultCellStyle;
            dataGridView1.Dock = DockStyle.Fill;
            dataGridView1.Location = new Point(2, 15);
            dataGridView1.Margin = new Padding(0);
            dataGridView1.MultiSelect = false;
            dataGridView1.Name = "dataGridView1";
            dataGridView1.ReadOnly = true;
            rowHeadersStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
            rowHeadersStyle.BackColor = SystemColors.Control;
            rowHeadersStyle.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            rowHeadersStyle.ForeColor = SystemColors.WindowText;
            rowHeadersStyle.Padding = new Padding(1);
            rowHeadersStyle.SelectionForeColor = SystemColors.HighlightText;
            rowHeadersStyle.WrapMode = DataGridViewTriState.True;
            dataGridView1.RowHeadersDefaultCellStyle = rowHeadersStyle;
            dataGridView1.RowHeadersVisible = false;
            dataGridView1.Size = new Size(468, 159);
            dataGridView1.TabIndex = 23;
            dataGridView1.CellContentClick += new DataGridViewCellEventHandler(dataGridView1_CellContentClick);
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(dataGridView1);
            groupBox1.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Bold, GraphicsUnit.Point, 0);
            groupBox1.Location = new Point(9, 3);
            groupBox1.Name = "groupBox1";
            groupBox1.Padding = new Padding(2);
            groupBox1.Size = new Size(472, 176);
            groupBox1.TabIndex = 25;
            groupBox1.TabStop = false;
            // 
            // ReportType
            // 
            reportTypeStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
            reportTypeStyle.ForeColor = Color.White;
            reportTypeStyle.NullValue = resources.GetObject("dataGridViewCellStyle3.NullValue");
            ReportType.DefaultCellStyle = reportTypeStyle;
            ReportType.HeaderText = "ReportType";
            ReportType.Name = "ReportType";
            ReportType.ReadOnly = true;
            ReportType.Resizable = DataGridViewTriState.True;
            ReportType.SortMode = DataGridViewColumnSortMode.Automatic;
            ReportType.ToolTipText = "Type of report";
            ReportType.Width = 20;
            // 
            // ReportsPath
            // 
            ReportsPath.ActiveLinkColor = Color.DarkBlue;
            ReportsPath.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            reportsPathStyle.Font = new Font("Arial", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            ReportsPath.DefaultCellStyle = reportsPathStyle;
            ReportsPath.HeaderText = "ReportsPath";
            ReportsPath.Name = "ReportsPath";
            ReportsPath.ReadOnly = true;
            ReportsPath.Resizable = DataGridViewTriState.True;
            ReportsPath.SortMode = DataGridViewColumnSortMode.Automatic;
            // 
            // Folder
            // 
            Folder.HeaderText = "Folder";
            Folder.Name = "Folder";
            Folder.ReadOnly = true;
            Folder.Resizable = DataGridViewTriState.True;
            Folder.SortMode = DataGridViewColumnSortMode.Automatic;
            Folder.Width = 30;
            // 
            // Reports
            // 
            Reports.HeaderText = "Reports";
            Reports.Name = "Reports";
            Reports.ReadOnly = true;
            Reports.Visible = false;
            // 
            // ReportGeneratedInformation
            // 
            AutoScaleDimensions = new SizeF(6f, 14f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(493, 220);
            Controls.Add(btnNext);
            Controls.Add(groupBox1);
            Font = new Font("Arial", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "ReportGeneratedInformation";
            StartPosition = FormStartPosition.CenterParent;
            Text = " Reports";
            Load += new EventHandler(ReportGeneratedInformation_Load);
            ((ISupportInitialize)dataGridView1).EndInit();
            groupBox1.ResumeLayout(false);
            ResumeLayout(false);
        }
    }
}
