namespace GaldaLor.eSOW.UserControls
{
    partial class ucProjectExceptions
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ucProjectExceptions));
            Syncfusion.Windows.Forms.Grid.GridStyleInfo gridStyleInfo1 = new Syncfusion.Windows.Forms.Grid.GridStyleInfo();
            this.pnlMainPanel = new System.Windows.Forms.Panel();
            this.pnlMainTable = new System.Windows.Forms.TableLayoutPanel();
            this.grpListOfAssumptions = new System.Windows.Forms.GroupBox();
            this.pnlListOfAssumptionsTable = new System.Windows.Forms.TableLayoutPanel();
            this.toolStripListOfAsumptions = new System.Windows.Forms.ToolStrip();
            this.toolStripBtnAssumptionDelete = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator10 = new System.Windows.Forms.ToolStripSeparator();
            this.tolBtnAddAdHocAssumption = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator8 = new System.Windows.Forms.ToolStripSeparator();
            this.tolBtnAddRecord = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator7 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripBtnDelete = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripBtnAssumeDown = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripBtnAssumeUp = new System.Windows.Forms.ToolStripButton();
            this.grdListOfAssumptions = new Syncfusion.Windows.Forms.Grid.GridDataBoundGrid();
            this.grpListOfExclusions = new System.Windows.Forms.GroupBox();
            this.pnlListOfExclusionsTableTop = new System.Windows.Forms.TableLayoutPanel();
            this.toolStripListOfExclusion = new System.Windows.Forms.ToolStrip();
            this.toolStripBtnAdhocDelete = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator9 = new System.Windows.Forms.ToolStripSeparator();
            this.tolStripAddAdHocExclusion = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
            this.tolstripAddRecord = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
            this.tolStripBtnDelete = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripBtnDown = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripBtnUp = new System.Windows.Forms.ToolStripButton();
            this.grdListOfExclusion = new Syncfusion.Windows.Forms.Grid.GridDataBoundGrid();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.lnkExport = new System.Windows.Forms.LinkLabel();
            this.pnlMainPanel.SuspendLayout();
            this.pnlMainTable.SuspendLayout();
            this.grpListOfAssumptions.SuspendLayout();
            this.pnlListOfAssumptionsTable.SuspendLayout();
            this.toolStripListOfAsumptions.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdListOfAssumptions)).BeginInit();
            this.grpListOfExclusions.SuspendLayout();
            this.pnlListOfExclusionsTableTop.SuspendLayout();
            this.toolStripListOfExclusion.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdListOfExclusion)).BeginInit();
            this.flowLayoutPanel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pnlMainPanel
            // 
            this.pnlMainPanel.Controls.Add(this.pnlMainTable);
            this.pnlMainPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainPanel.Location = new System.Drawing.Point(0, 0);
            this.pnlMainPanel.Name = "pnlMainPanel";
            this.pnlMainPanel.Size = new System.Drawing.Size(998, 567);
            this.pnlMainPanel.TabIndex = 0;
            // 
            // pnlMainTable
            // 
            this.pnlMainTable.ColumnCount = 1;
            this.pnlMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlMainTable.Controls.Add(this.grpListOfAssumptions, 0, 2);
            this.pnlMainTable.Controls.Add(this.grpListOfExclusions, 0, 1);
            this.pnlMainTable.Controls.Add(this.flowLayoutPanel1, 0, 0);
            this.pnlMainTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainTable.Location = new System.Drawing.Point(0, 0);
            this.pnlMainTable.Name = "pnlMainTable";
            this.pnlMainTable.RowCount = 3;
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 4F));
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48F));
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48F));
            this.pnlMainTable.Size = new System.Drawing.Size(998, 567);
            this.pnlMainTable.TabIndex = 0;
            // 
            // grpListOfAssumptions
            // 
            this.grpListOfAssumptions.Controls.Add(this.pnlListOfAssumptionsTable);
            this.grpListOfAssumptions.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpListOfAssumptions.Location = new System.Drawing.Point(3, 297);
            this.grpListOfAssumptions.Name = "grpListOfAssumptions";
            this.grpListOfAssumptions.Size = new System.Drawing.Size(992, 267);
            this.grpListOfAssumptions.TabIndex = 1;
            this.grpListOfAssumptions.TabStop = false;
            this.grpListOfAssumptions.Text = "List of Assumptions";
            // 
            // pnlListOfAssumptionsTable
            // 
            this.pnlListOfAssumptionsTable.ColumnCount = 1;
            this.pnlListOfAssumptionsTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlListOfAssumptionsTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlListOfAssumptionsTable.Controls.Add(this.toolStripListOfAsumptions, 0, 0);
            this.pnlListOfAssumptionsTable.Controls.Add(this.grdListOfAssumptions, 0, 1);
            this.pnlListOfAssumptionsTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlListOfAssumptionsTable.Location = new System.Drawing.Point(3, 16);
            this.pnlListOfAssumptionsTable.Name = "pnlListOfAssumptionsTable";
            this.pnlListOfAssumptionsTable.RowCount = 2;
            this.pnlListOfAssumptionsTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.58301F));
            this.pnlListOfAssumptionsTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.41699F));
            this.pnlListOfAssumptionsTable.Size = new System.Drawing.Size(986, 248);
            this.pnlListOfAssumptionsTable.TabIndex = 0;
            // 
            // toolStripListOfAsumptions
            // 
            this.toolStripListOfAsumptions.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripBtnAssumptionDelete,
            this.toolStripSeparator10,
            this.tolBtnAddAdHocAssumption,
            this.toolStripSeparator8,
            this.tolBtnAddRecord,
            this.toolStripSeparator7,
            this.toolStripBtnDelete,
            this.toolStripSeparator3,
            this.toolStripBtnAssumeDown,
            this.toolStripSeparator4,
            this.toolStripBtnAssumeUp});
            this.toolStripListOfAsumptions.Location = new System.Drawing.Point(0, 0);
            this.toolStripListOfAsumptions.Name = "toolStripListOfAsumptions";
            this.toolStripListOfAsumptions.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.toolStripListOfAsumptions.Size = new System.Drawing.Size(986, 25);
            this.toolStripListOfAsumptions.TabIndex = 0;
            this.toolStripListOfAsumptions.Text = "toolStrip1";
            // 
            // toolStripBtnAssumptionDelete
            // 
            this.toolStripBtnAssumptionDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripBtnAssumptionDelete.Image = ((System.Drawing.Image)(resources.GetObject("toolStripBtnAssumptionDelete.Image")));
            this.toolStripBtnAssumptionDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnAssumptionDelete.Name = "toolStripBtnAssumptionDelete";
            this.toolStripBtnAssumptionDelete.Size = new System.Drawing.Size(133, 22);
            this.toolStripBtnAssumptionDelete.Text = "Delete Adhoc Assumption";
            this.toolStripBtnAssumptionDelete.Click += new System.EventHandler(this.toolStripBtnAssumptionDelete_Click);
            // 
            // toolStripSeparator10
            // 
            this.toolStripSeparator10.Name = "toolStripSeparator10";
            this.toolStripSeparator10.Size = new System.Drawing.Size(6, 25);
            // 
            // tolBtnAddAdHocAssumption
            // 
            this.tolBtnAddAdHocAssumption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tolBtnAddAdHocAssumption.Image = ((System.Drawing.Image)(resources.GetObject("tolBtnAddAdHocAssumption.Image")));
            this.tolBtnAddAdHocAssumption.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tolBtnAddAdHocAssumption.Name = "tolBtnAddAdHocAssumption";
            this.tolBtnAddAdHocAssumption.Size = new System.Drawing.Size(121, 22);
            this.tolBtnAddAdHocAssumption.Text = "Add Adhoc Assumption";
            this.tolBtnAddAdHocAssumption.Click += new System.EventHandler(this.tolBtnAddAdHocAssumption_Click);
            // 
            // toolStripSeparator8
            // 
            this.toolStripSeparator8.Name = "toolStripSeparator8";
            this.toolStripSeparator8.Size = new System.Drawing.Size(6, 25);
            // 
            // tolBtnAddRecord
            // 
            this.tolBtnAddRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tolBtnAddRecord.Image = ((System.Drawing.Image)(resources.GetObject("tolBtnAddRecord.Image")));
            this.tolBtnAddRecord.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tolBtnAddRecord.Name = "tolBtnAddRecord";
            this.tolBtnAddRecord.Size = new System.Drawing.Size(67, 22);
            this.tolBtnAddRecord.Text = "Add Record";
            this.tolBtnAddRecord.Click += new System.EventHandler(this.tolBtnAddRecord_Click);
            // 
            // toolStripSeparator7
            // 
            this.toolStripSeparator7.Name = "toolStripSeparator7";
            this.toolStripSeparator7.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripBtnDelete
            // 
            this.toolStripBtnDelete.Image = ((System.Drawing.Image)(resources.GetObject("toolStripBtnDelete.Image")));
            this.toolStripBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnDelete.Name = "toolStripBtnDelete";
            this.toolStripBtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.toolStripBtnDelete.Size = new System.Drawing.Size(58, 22);
            this.toolStripBtnDelete.Text = "Delete";
            this.toolStripBtnDelete.Click += new System.EventHandler(this.toolStripBtnDelete_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripBtnAssumeDown
            // 
            this.toolStripBtnAssumeDown.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Down;
            this.toolStripBtnAssumeDown.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnAssumeDown.Name = "toolStripBtnAssumeDown";
            this.toolStripBtnAssumeDown.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.toolStripBtnAssumeDown.Size = new System.Drawing.Size(83, 22);
            this.toolStripBtnAssumeDown.Text = "Move Down";
            this.toolStripBtnAssumeDown.Click += new System.EventHandler(this.toolStripBtnAssumeDown_Click);
            // 
            // toolStripSeparator4
            // 
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            this.toolStripSeparator4.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripBtnAssumeUp
            // 
            this.toolStripBtnAssumeUp.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Up;
            this.toolStripBtnAssumeUp.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnAssumeUp.Name = "toolStripBtnAssumeUp";
            this.toolStripBtnAssumeUp.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.toolStripBtnAssumeUp.Size = new System.Drawing.Size(69, 22);
            this.toolStripBtnAssumeUp.Text = "Move Up";
            this.toolStripBtnAssumeUp.Click += new System.EventHandler(this.toolStripBtnAssumeUp_Click);
            // 
            // grdListOfAssumptions
            // 
            this.grdListOfAssumptions.AllowDragSelectedCols = true;
            this.grdListOfAssumptions.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdListOfAssumptions.Location = new System.Drawing.Point(3, 31);
            this.grdListOfAssumptions.Name = "grdListOfAssumptions";
            this.grdListOfAssumptions.OptimizeInsertRemoveCells = true;
            this.grdListOfAssumptions.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus;
            this.grdListOfAssumptions.Size = new System.Drawing.Size(980, 214);
            this.grdListOfAssumptions.SmartSizeBox = false;
            this.grdListOfAssumptions.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.DoubleClick;
            this.grdListOfAssumptions.TabIndex = 1;
            this.grdListOfAssumptions.Text = "gridDataBoundGrid1";
            this.grdListOfAssumptions.UseListChangedEvent = true;
            this.grdListOfAssumptions.UseRightToLeftCompatibleTextBox = true;
            this.grdListOfAssumptions.DrawCell += new Syncfusion.Windows.Forms.Grid.GridDrawCellEventHandler(this.grdListOfAssumptions_DrawCell);
            // 
            // grpListOfExclusions
            // 
            this.grpListOfExclusions.Controls.Add(this.pnlListOfExclusionsTableTop);
            this.grpListOfExclusions.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpListOfExclusions.Location = new System.Drawing.Point(3, 25);
            this.grpListOfExclusions.Name = "grpListOfExclusions";
            this.grpListOfExclusions.Size = new System.Drawing.Size(992, 266);
            this.grpListOfExclusions.TabIndex = 0;
            this.grpListOfExclusions.TabStop = false;
            this.grpListOfExclusions.Text = "List of Exclusions";
            // 
            // pnlListOfExclusionsTableTop
            // 
            this.pnlListOfExclusionsTableTop.ColumnCount = 1;
            this.pnlListOfExclusionsTableTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlListOfExclusionsTableTop.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlListOfExclusionsTableTop.Controls.Add(this.toolStripListOfExclusion, 0, 0);
            this.pnlListOfExclusionsTableTop.Controls.Add(this.grdListOfExclusion, 0, 1);
            this.pnlListOfExclusionsTableTop.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlListOfExclusionsTableTop.Location = new System.Drawing.Point(3, 16);
            this.pnlListOfExclusionsTableTop.Name = "pnlListOfExclusionsTableTop";
            this.pnlListOfExclusionsTableTop.RowCount = 2;
            this.pnlListOfExclusionsTableTop.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.85271F));
            this.pnlListOfExclusionsTableTop.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.14729F));
            this.pnlListOfExclusionsTableTop.Size = new System.Drawing.Size(986, 247);
            this.pnlListOfExclusionsTableTop.TabIndex = 0;
            // 
            // toolStripListOfExclusion
            // 
            this.toolStripListOfExclusion.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripBtnAdhocDelete,
            this.toolStripSeparator9,
            this.tolStripAddAdHocExclusion,
            this.toolStripSeparator6,
            this.tolstripAddRecord,
            this.toolStripSeparator5,
            this.tolStripBtnDelete,
            this.toolStripSeparator1,
            this.toolStripBtnDown,
            this.toolStripSeparator2,
            this.toolStripBtnUp});
            this.toolStripListOfExclusion.Location = new System.Drawing.Point(0, 0);
            this.toolStripListOfExclusion.Name = "toolStripListOfExclusion";
            this.toolStripListOfExclusion.RightToLeft = System.Windows.Forms.RightToLeft.Yes;
            this.toolStripListOfExclusion.Size = new System.Drawing.Size(986, 25);
            this.toolStripListOfExclusion.TabIndex = 0;
            this.toolStripListOfExclusion.Text = "toolStrip1";
            // 
            // toolStripBtnAdhocDelete
            // 
            this.toolStripBtnAdhocDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolStripBtnAdhocDelete.Image = ((System.Drawing.Image)(resources.GetObject("toolStripBtnAdhocDelete.Image")));
            this.toolStripBtnAdhocDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnAdhocDelete.Name = "toolStripBtnAdhocDelete";
            this.toolStripBtnAdhocDelete.Size = new System.Drawing.Size(122, 22);
            this.toolStripBtnAdhocDelete.Text = "Delete Adhoc Exclusion";
            this.toolStripBtnAdhocDelete.Click += new System.EventHandler(this.toolStripBtnAdhocDelete_Click);
            // 
            // toolStripSeparator9
            // 
            this.toolStripSeparator9.Name = "toolStripSeparator9";
            this.toolStripSeparator9.Size = new System.Drawing.Size(6, 25);
            // 
            // tolStripAddAdHocExclusion
            // 
            this.tolStripAddAdHocExclusion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tolStripAddAdHocExclusion.Image = ((System.Drawing.Image)(resources.GetObject("tolStripAddAdHocExclusion.Image")));
            this.tolStripAddAdHocExclusion.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tolStripAddAdHocExclusion.Name = "tolStripAddAdHocExclusion";
            this.tolStripAddAdHocExclusion.Size = new System.Drawing.Size(110, 22);
            this.tolStripAddAdHocExclusion.Text = "Add Adhoc Exclusion";
            this.tolStripAddAdHocExclusion.Click += new System.EventHandler(this.tolStripAddAdHocExclusion_Click);
            // 
            // toolStripSeparator6
            // 
            this.toolStripSeparator6.Name = "toolStripSeparator6";
            this.toolStripSeparator6.Size = new System.Drawing.Size(6, 25);
            // 
            // tolstripAddRecord
            // 
            this.tolstripAddRecord.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.tolstripAddRecord.Image = ((System.Drawing.Image)(resources.GetObject("tolstripAddRecord.Image")));
            this.tolstripAddRecord.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tolstripAddRecord.Name = "tolstripAddRecord";
            this.tolstripAddRecord.Size = new System.Drawing.Size(67, 22);
            this.tolstripAddRecord.Text = "Add Record";
            this.tolstripAddRecord.Click += new System.EventHandler(this.tolstripAddRecord_Click);
            // 
            // toolStripSeparator5
            // 
            this.toolStripSeparator5.Name = "toolStripSeparator5";
            this.toolStripSeparator5.Size = new System.Drawing.Size(6, 25);
            // 
            // tolStripBtnDelete
            // 
            this.tolStripBtnDelete.Image = ((System.Drawing.Image)(resources.GetObject("tolStripBtnDelete.Image")));
            this.tolStripBtnDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.tolStripBtnDelete.Name = "tolStripBtnDelete";
            this.tolStripBtnDelete.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.tolStripBtnDelete.Size = new System.Drawing.Size(58, 22);
            this.tolStripBtnDelete.Text = "Delete";
            this.tolStripBtnDelete.Click += new System.EventHandler(this.tolStripBtnDelete_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripBtnDown
            // 
            this.toolStripBtnDown.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Down;
            this.toolStripBtnDown.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnDown.Name = "toolStripBtnDown";
            this.toolStripBtnDown.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.toolStripBtnDown.Size = new System.Drawing.Size(83, 22);
            this.toolStripBtnDown.Text = "Move Down";
            this.toolStripBtnDown.Click += new System.EventHandler(this.toolStripBtnDown_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 25);
            // 
            // toolStripBtnUp
            // 
            this.toolStripBtnUp.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Up;
            this.toolStripBtnUp.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripBtnUp.Name = "toolStripBtnUp";
            this.toolStripBtnUp.RightToLeft = System.Windows.Forms.RightToLeft.No;
            this.toolStripBtnUp.Size = new System.Drawing.Size(69, 22);
            this.toolStripBtnUp.Text = "Move Up";
            this.toolStripBtnUp.Click += new System.EventHandler(this.toolStripBtnUp_Click);
            // 
            // grdListOfExclusion
            // 
            this.grdListOfExclusion.AllowDragSelectedCols = true;
            this.grdListOfExclusion.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdListOfExclusion.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F);
            this.grdListOfExclusion.Location = new System.Drawing.Point(3, 29);
            this.grdListOfExclusion.Name = "grdListOfExclusion";
            this.grdListOfExclusion.OptimizeInsertRemoveCells = true;
            this.grdListOfExclusion.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.GrayWhenLostFocus;
            this.grdListOfExclusion.Size = new System.Drawing.Size(980, 215);
            this.grdListOfExclusion.SmartSizeBox = false;
            this.grdListOfExclusion.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.DoubleClick;
            this.grdListOfExclusion.TabIndex = 1;
            gridStyleInfo1.Font.Bold = false;
            gridStyleInfo1.Font.Facename = "Microsoft Sans Serif";
            gridStyleInfo1.Font.Italic = false;
            gridStyleInfo1.Font.Size = 8.25F;
            gridStyleInfo1.Font.Strikeout = false;
            gridStyleInfo1.Font.Underline = false;
            this.grdListOfExclusion.TableStyle = gridStyleInfo1;
            this.grdListOfExclusion.Text = "gridDataBoundGrid1";
            this.grdListOfExclusion.UseListChangedEvent = true;
            this.grdListOfExclusion.UseRightToLeftCompatibleTextBox = true;
            this.grdListOfExclusion.DrawCell += new Syncfusion.Windows.Forms.Grid.GridDrawCellEventHandler(this.grdListOfExclusion_DrawCell);
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.lnkExport);
            this.flowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.flowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft;
            this.flowLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Size = new System.Drawing.Size(992, 16);
            this.flowLayoutPanel1.TabIndex = 2;
            // 
            // lnkExport
            // 
            this.lnkExport.AutoSize = true;
            this.lnkExport.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.2F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lnkExport.Image = global::GaldaLor.eSOW.Properties.Resources.csgExcel2007;
            this.lnkExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.lnkExport.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline;
            this.lnkExport.Location = new System.Drawing.Point(878, 0);
            this.lnkExport.Name = "lnkExport";
            this.lnkExport.Size = new System.Drawing.Size(111, 16);
            this.lnkExport.TabIndex = 2;
            this.lnkExport.TabStop = true;
            this.lnkExport.Text = "     Export to Excel";
            this.lnkExport.TextAlign = System.Drawing.ContentAlignment.TopRight;
            this.lnkExport.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnkExport_LinkClicked);
            // 
            // ucProjectExceptions
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlMainPanel);
            this.MinimumSize = new System.Drawing.Size(500, 285);
            this.Name = "ucProjectExceptions";
            this.Size = new System.Drawing.Size(998, 567);
            this.Load += new System.EventHandler(this.ucProjectExceptions_Load);
            this.pnlMainPanel.ResumeLayout(false);
            this.pnlMainTable.ResumeLayout(false);
            this.grpListOfAssumptions.ResumeLayout(false);
            this.pnlListOfAssumptionsTable.ResumeLayout(false);
            this.pnlListOfAssumptionsTable.PerformLayout();
            this.toolStripListOfAsumptions.ResumeLayout(false);
            this.toolStripListOfAsumptions.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdListOfAssumptions)).EndInit();
            this.grpListOfExclusions.ResumeLayout(false);
            this.pnlListOfExclusionsTableTop.ResumeLayout(false);
            this.pnlListOfExclusionsTableTop.PerformLayout();
            this.toolStripListOfExclusion.ResumeLayout(false);
            this.toolStripListOfExclusion.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdListOfExclusion)).EndInit();
            this.flowLayoutPanel1.ResumeLayout(false);
            this.flowLayoutPanel1.PerformLayout();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Panel pnlMainPanel;
        private System.Windows.Forms.TableLayoutPanel pnlMainTable;
        private System.Windows.Forms.GroupBox grpListOfExclusions;
        private System.Windows.Forms.TableLayoutPanel pnlListOfExclusionsTableTop;
        private System.Windows.Forms.ToolStrip toolStripListOfExclusion;
        private System.Windows.Forms.ToolStripButton toolStripBtnUp;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton toolStripBtnDown;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripButton tolStripBtnDelete;
        private Syncfusion.Windows.Forms.Grid.GridDataBoundGrid grdListOfExclusion;
        private System.Windows.Forms.GroupBox grpListOfAssumptions;
        private System.Windows.Forms.TableLayoutPanel pnlListOfAssumptionsTable;
        private System.Windows.Forms.ToolStrip toolStripListOfAsumptions;
        private System.Windows.Forms.ToolStripButton toolStripBtnDelete;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripButton toolStripBtnAssumeDown;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator4;
        private System.Windows.Forms.ToolStripButton toolStripBtnAssumeUp;
        private Syncfusion.Windows.Forms.Grid.GridDataBoundGrid grdListOfAssumptions;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator5;
        private System.Windows.Forms.ToolStripButton tolstripAddRecord;
        private System.Windows.Forms.ToolStripButton tolStripAddAdHocExclusion;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator6;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator7;
        private System.Windows.Forms.ToolStripButton tolBtnAddRecord;
        private System.Windows.Forms.ToolStripButton tolBtnAddAdHocAssumption;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator8;
        private System.Windows.Forms.LinkLabel lnkExport;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator9;
        private System.Windows.Forms.ToolStripButton toolStripBtnAdhocDelete;
        private System.Windows.Forms.ToolStripButton toolStripBtnAssumptionDelete;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator10;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;
    }
}
