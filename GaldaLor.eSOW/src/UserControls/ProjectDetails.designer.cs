using System.Data;

namespace GaldaLor.eSOW.UserControls
{
    partial class ProjectDetails : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GaldaLor.eSOW.UserControls.ProjectDetails));
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle1 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle2 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle3 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle4 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle5 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle6 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle7 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            Syncfusion.Windows.Forms.Grid.GridBaseStyle gridBaseStyle8 = new Syncfusion.Windows.Forms.Grid.GridBaseStyle();
            this.pnlMainTable = new System.Windows.Forms.TableLayoutPanel();
            this.grpCustomerServiceOrderRequirements = new System.Windows.Forms.GroupBox();
            this.pnlTableTopRow = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
            this.grpSowNo = new System.Windows.Forms.GroupBox();
            this.txtSowNo = new System.Windows.Forms.TextBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.tableLayoutPanel4 = new System.Windows.Forms.TableLayoutPanel();
            this.txtPurchaseOrder = new System.Windows.Forms.TextBox();
            this.ddServiceRecipientCountry = new System.Windows.Forms.ComboBox();
            this.lblPurchaseOrder = new System.Windows.Forms.Label();
            this.lblServiceRecipientCountry = new System.Windows.Forms.Label();
            this.lblUrl = new System.Windows.Forms.Label();
            this.txtApplicable = new System.Windows.Forms.TextBox();
            this.ddZone = new System.Windows.Forms.ComboBox();
            this.lblApplicable = new System.Windows.Forms.Label();
            this.lblZone = new System.Windows.Forms.Label();
            this.linkLabel1 = new System.Windows.Forms.LinkLabel();
            this.pnlBottomInnerTable = new System.Windows.Forms.TableLayoutPanel();
            this.grpProjectGoals = new System.Windows.Forms.GroupBox();
            this.rtbProjectGoals = new GaldaLor.eSOW.ControlLibrary.RichTextBox();
            this.grpBusinessObjectives = new System.Windows.Forms.GroupBox();
            this.rtbBusinessObjectives = new GaldaLor.eSOW.ControlLibrary.RichTextBox();
            this.grpExecutiveSummary = new System.Windows.Forms.GroupBox();
            this.rtbExecutiveSummary = new GaldaLor.eSOW.ControlLibrary.RichTextBox();
            this.pnlInnerSecondRow = new System.Windows.Forms.Panel();
            this.pnlSecondRowTable = new System.Windows.Forms.TableLayoutPanel();
            this.pnlEstimatePurchaseTable = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.grpConsultingSolutionType = new System.Windows.Forms.GroupBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.grdSolutionType = new Syncfusion.Windows.Forms.Grid.GridDataBoundGrid();
            this.grpSechudleOfPerformance = new System.Windows.Forms.GroupBox();
            this.dateStopDate = new System.Windows.Forms.DateTimePicker();
            this.dateStart = new System.Windows.Forms.DateTimePicker();
            this.lblStopDate = new System.Windows.Forms.Label();
            this.lblStartDate = new System.Windows.Forms.Label();
            this.grpPurchasedFrom = new System.Windows.Forms.GroupBox();
            this.lblChannel = new System.Windows.Forms.Label();
            this.lblDirect = new System.Windows.Forms.Label();
            this.rdoChannel = new System.Windows.Forms.RadioButton();
            this.rdoDirect = new System.Windows.Forms.RadioButton();
            this.grpSiteOfProffServicePerformance = new System.Windows.Forms.GroupBox();
            this.grdSiteOfProffServicePerformance = new Syncfusion.Windows.Forms.Grid.GridDataBoundGrid();
            this.errCountry = new System.Windows.Forms.ErrorProvider(this.components);
            this.errSowNumber = new System.Windows.Forms.ErrorProvider(this.components);
            this.errStartDate = new System.Windows.Forms.ErrorProvider(this.components);
            this.errEndDate = new System.Windows.Forms.ErrorProvider(this.components);
            this.errConsultingSolution = new System.Windows.Forms.ErrorProvider(this.components);
            this.pnlMainTable.SuspendLayout();
            this.grpCustomerServiceOrderRequirements.SuspendLayout();
            this.pnlTableTopRow.SuspendLayout();
            this.tableLayoutPanel3.SuspendLayout();
            this.grpSowNo.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.tableLayoutPanel4.SuspendLayout();
            this.pnlBottomInnerTable.SuspendLayout();
            this.grpProjectGoals.SuspendLayout();
            this.grpBusinessObjectives.SuspendLayout();
            this.grpExecutiveSummary.SuspendLayout();
            this.pnlInnerSecondRow.SuspendLayout();
            this.pnlSecondRowTable.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            this.grpConsultingSolutionType.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdSolutionType)).BeginInit();
            this.grpSechudleOfPerformance.SuspendLayout();
            this.grpPurchasedFrom.SuspendLayout();
            this.grpSiteOfProffServicePerformance.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdSiteOfProffServicePerformance)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errCountry)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errSowNumber)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errStartDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errEndDate)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.errConsultingSolution)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlMainTable
            // 
            this.pnlMainTable.AutoScroll = true;
            this.pnlMainTable.ColumnCount = 1;
            this.pnlMainTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlMainTable.Controls.Add(this.grpCustomerServiceOrderRequirements, 0, 0);
            this.pnlMainTable.Controls.Add(this.pnlBottomInnerTable, 0, 3);
            this.pnlMainTable.Controls.Add(this.pnlInnerSecondRow, 0, 1);
            this.pnlMainTable.Controls.Add(this.tableLayoutPanel1, 0, 2);
            this.pnlMainTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlMainTable.Location = new System.Drawing.Point(0, 0);
            this.pnlMainTable.Name = "pnlMainTable";
            this.pnlMainTable.RowCount = 4;
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0F));
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.pnlMainTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.pnlMainTable.Size = new System.Drawing.Size(998, 620);
            this.pnlMainTable.TabIndex = 0;
            this.pnlMainTable.TabStop = true;
            // 
            // grpCustomerServiceOrderRequirements
            // 
            this.grpCustomerServiceOrderRequirements.Controls.Add(this.pnlTableTopRow);
            this.grpCustomerServiceOrderRequirements.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpCustomerServiceOrderRequirements.Location = new System.Drawing.Point(3, 3);
            this.grpCustomerServiceOrderRequirements.Name = "grpCustomerServiceOrderRequirements";
            this.grpCustomerServiceOrderRequirements.Size = new System.Drawing.Size(992, 118);
            this.grpCustomerServiceOrderRequirements.TabIndex = 0;
            this.grpCustomerServiceOrderRequirements.TabStop = false;
            this.grpCustomerServiceOrderRequirements.Text = "Customer Service Order Requirements";
            // 
            // pnlTableTopRow
            // 
            this.pnlTableTopRow.ColumnCount = 3;
            this.pnlTableTopRow.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlTableTopRow.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlTableTopRow.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlTableTopRow.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlTableTopRow.Controls.Add(this.tableLayoutPanel3, 0, 0);
            this.pnlTableTopRow.Controls.Add(this.groupBox1, 1, 0);
            this.pnlTableTopRow.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlTableTopRow.Location = new System.Drawing.Point(3, 16);
            this.pnlTableTopRow.Name = "pnlTableTopRow";
            this.pnlTableTopRow.RowCount = 1;
            this.pnlTableTopRow.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlTableTopRow.Size = new System.Drawing.Size(986, 99);
            this.pnlTableTopRow.TabIndex = 0;
            // 
            // tableLayoutPanel3
            // 
            this.tableLayoutPanel3.ColumnCount = 1;
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel3.Controls.Add(this.grpSowNo, 0, 0);
            this.tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel3.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 2;
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.21505F));
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 39.78495F));
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel3.Size = new System.Drawing.Size(322, 93);
            this.tableLayoutPanel3.TabIndex = 0;
            // 
            // grpSowNo
            // 
            this.grpSowNo.Controls.Add(this.txtSowNo);
            this.grpSowNo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpSowNo.Location = new System.Drawing.Point(3, 3);
            this.grpSowNo.Name = "grpSowNo";
            this.grpSowNo.Size = new System.Drawing.Size(316, 49);
            this.grpSowNo.TabIndex = 0;
            this.grpSowNo.TabStop = false;
            this.grpSowNo.Text = "SOW #";
            // 
            // txtSowNo
            // 
            this.txtSowNo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtSowNo.Location = new System.Drawing.Point(3, 16);
            this.txtSowNo.MaxLength = 25;
            this.txtSowNo.Name = "txtSowNo";
            this.txtSowNo.Size = new System.Drawing.Size(276, 20);
            this.txtSowNo.TabIndex = 0;
            this.txtSowNo.Tag = "required";
            this.txtSowNo.Validating += new System.ComponentModel.CancelEventHandler(this.txtSowNo_Validating);
            this.txtSowNo.Validated += new System.EventHandler(this.txtSowNo_Validated);
            // 
            // groupBox1
            // 
            this.pnlTableTopRow.SetColumnSpan(this.groupBox1, 2);
            this.groupBox1.Controls.Add(this.tableLayoutPanel4);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(331, 3);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(652, 93);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            // 
            // tableLayoutPanel4
            // 
            this.tableLayoutPanel4.ColumnCount = 4;
            this.tableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25F));
            this.tableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25F));
            this.tableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25F));
            this.tableLayoutPanel4.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25F));
            this.tableLayoutPanel4.Controls.Add(this.txtPurchaseOrder, 1, 1);
            this.tableLayoutPanel4.Controls.Add(this.ddServiceRecipientCountry, 1, 0);
            this.tableLayoutPanel4.Controls.Add(this.lblPurchaseOrder, 0, 1);
            this.tableLayoutPanel4.Controls.Add(this.lblServiceRecipientCountry, 0, 0);
            this.tableLayoutPanel4.Controls.Add(this.lblUrl, 0, 2);
            this.tableLayoutPanel4.Controls.Add(this.txtApplicable, 3, 1);
            this.tableLayoutPanel4.Controls.Add(this.ddZone, 3, 0);
            this.tableLayoutPanel4.Controls.Add(this.lblApplicable, 2, 1);
            this.tableLayoutPanel4.Controls.Add(this.lblZone, 2, 0);
            this.tableLayoutPanel4.Controls.Add(this.linkLabel1, 1, 2);
            this.tableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel4.Location = new System.Drawing.Point(3, 16);
            this.tableLayoutPanel4.Name = "tableLayoutPanel4";
            this.tableLayoutPanel4.RowCount = 3;
            this.tableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.tableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334F));
            this.tableLayoutPanel4.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33334F));
            this.tableLayoutPanel4.Size = new System.Drawing.Size(646, 74);
            this.tableLayoutPanel4.TabIndex = 1;
            // 
            // txtPurchaseOrder
            // 
            this.txtPurchaseOrder.BackColor = System.Drawing.SystemColors.Window;
            this.txtPurchaseOrder.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtPurchaseOrder.Location = new System.Drawing.Point(164, 27);
            this.txtPurchaseOrder.Name = "txtPurchaseOrder";
            this.txtPurchaseOrder.ReadOnly = true;
            this.txtPurchaseOrder.Size = new System.Drawing.Size(155, 20);
            this.txtPurchaseOrder.TabIndex = 3;
            // 
            // ddServiceRecipientCountry
            // 
            this.ddServiceRecipientCountry.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ddServiceRecipientCountry.FormattingEnabled = true;
            this.ddServiceRecipientCountry.Location = new System.Drawing.Point(164, 3);
            this.ddServiceRecipientCountry.Name = "ddServiceRecipientCountry";
            this.ddServiceRecipientCountry.Size = new System.Drawing.Size(155, 21);
            this.ddServiceRecipientCountry.TabIndex = 1;
            this.ddServiceRecipientCountry.Tag = "required";
            this.ddServiceRecipientCountry.SelectedValueChanged += new System.EventHandler(this.ddServiceRecipientCountry_SelectedValueChanged);
            this.ddServiceRecipientCountry.Validating += new System.ComponentModel.CancelEventHandler(this.ddServiceRecipientCountry_Validating);
            this.ddServiceRecipientCountry.Validated += new System.EventHandler(this.ddServiceRecipientCountry_Validated);
            // 
            // lblPurchaseOrder
            // 
            this.lblPurchaseOrder.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblPurchaseOrder.Location = new System.Drawing.Point(3, 24);
            this.lblPurchaseOrder.Name = "lblPurchaseOrder";
            this.lblPurchaseOrder.Size = new System.Drawing.Size(155, 24);
            this.lblPurchaseOrder.TabIndex = 1003;
            this.lblPurchaseOrder.Text = "Purchase Order Issued To";
            this.lblPurchaseOrder.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblServiceRecipientCountry
            // 
            this.lblServiceRecipientCountry.AutoSize = true;
            this.lblServiceRecipientCountry.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblServiceRecipientCountry.Location = new System.Drawing.Point(3, 0);
            this.lblServiceRecipientCountry.Name = "lblServiceRecipientCountry";
            this.lblServiceRecipientCountry.Size = new System.Drawing.Size(155, 24);
            this.lblServiceRecipientCountry.TabIndex = 1004;
            this.lblServiceRecipientCountry.Text = "Service Recipient Country";
            this.lblServiceRecipientCountry.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblUrl
            // 
            this.lblUrl.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblUrl.Location = new System.Drawing.Point(3, 48);
            this.lblUrl.Name = "lblUrl";
            this.lblUrl.Size = new System.Drawing.Size(155, 26);
            this.lblUrl.TabIndex = 1007;
            this.lblUrl.Text = "URL Location";
            this.lblUrl.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // txtApplicable
            // 
            this.txtApplicable.BackColor = System.Drawing.SystemColors.Window;
            this.txtApplicable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtApplicable.Location = new System.Drawing.Point(486, 27);
            this.txtApplicable.Name = "txtApplicable";
            this.txtApplicable.ReadOnly = true;
            this.txtApplicable.Size = new System.Drawing.Size(157, 20);
            this.txtApplicable.TabIndex = 4;
            // 
            // ddZone
            // 
            this.ddZone.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ddZone.FormattingEnabled = true;
            this.ddZone.Location = new System.Drawing.Point(486, 3);
            this.ddZone.Name = "ddZone";
            this.ddZone.Size = new System.Drawing.Size(157, 21);
            this.ddZone.TabIndex = 2;
            this.ddZone.Tag = "required";
            this.ddZone.SelectedIndexChanged += new System.EventHandler(this.ddZone_SelectedIndexChanged);
            // 
            // lblApplicable
            // 
            this.lblApplicable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblApplicable.Location = new System.Drawing.Point(325, 24);
            this.lblApplicable.Name = "lblApplicable";
            this.lblApplicable.Size = new System.Drawing.Size(155, 24);
            this.lblApplicable.TabIndex = 1000;
            this.lblApplicable.Text = "Applicable T and C\'s";
            this.lblApplicable.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblZone
            // 
            this.lblZone.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblZone.Location = new System.Drawing.Point(325, 0);
            this.lblZone.Name = "lblZone";
            this.lblZone.Size = new System.Drawing.Size(155, 24);
            this.lblZone.TabIndex = 1008;
            this.lblZone.Text = "Zone";
            this.lblZone.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // linkLabel1
            // 
            this.linkLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.linkLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.tableLayoutPanel4.SetColumnSpan(this.linkLabel1, 3);
            this.linkLabel1.Location = new System.Drawing.Point(164, 48);
            this.linkLabel1.Name = "linkLabel1";
            this.linkLabel1.Size = new System.Drawing.Size(479, 20);
            this.linkLabel1.TabIndex = 5;
            this.linkLabel1.TabStop = true;
            this.linkLabel1.Text = "http://www.google.com";
            this.linkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.linkLabel1.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel1_LinkClicked);
            // 
            // pnlBottomInnerTable
            // 
            this.pnlBottomInnerTable.ColumnCount = 3;
            this.pnlBottomInnerTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlBottomInnerTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlBottomInnerTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333F));
            this.pnlBottomInnerTable.Controls.Add(this.grpProjectGoals, 0, 0);
            this.pnlBottomInnerTable.Controls.Add(this.grpBusinessObjectives, 0, 0);
            this.pnlBottomInnerTable.Controls.Add(this.grpExecutiveSummary, 0, 0);
            this.pnlBottomInnerTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlBottomInnerTable.Location = new System.Drawing.Point(3, 437);
            this.pnlBottomInnerTable.Name = "pnlBottomInnerTable";
            this.pnlBottomInnerTable.RowCount = 1;
            this.pnlBottomInnerTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlBottomInnerTable.Size = new System.Drawing.Size(992, 180);
            this.pnlBottomInnerTable.TabIndex = 3;
            // 
            // grpProjectGoals
            // 
            this.grpProjectGoals.Controls.Add(this.rtbProjectGoals);
            this.grpProjectGoals.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpProjectGoals.Location = new System.Drawing.Point(663, 3);
            this.grpProjectGoals.Name = "grpProjectGoals";
            this.grpProjectGoals.Size = new System.Drawing.Size(326, 174);
            this.grpProjectGoals.TabIndex = 28;
            this.grpProjectGoals.TabStop = false;
            this.grpProjectGoals.Text = "Project Goals";
            // 
            // rtbProjectGoals
            // 
            this.rtbProjectGoals.BodyHtml = null;
            this.rtbProjectGoals.BodyText = null;
            this.rtbProjectGoals.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtbProjectGoals.DocumentText = resources.GetString("rtbProjectGoals.DocumentText");
            this.rtbProjectGoals.EditorBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.rtbProjectGoals.EditorForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.rtbProjectGoals.FontSize = GaldaLor.eSOW.ControlLibrary.FontSize.Three;
            this.rtbProjectGoals.Location = new System.Drawing.Point(3, 16);
            this.rtbProjectGoals.Name = "rtbProjectGoals";
            this.rtbProjectGoals.ShowToolStrip = true;
            this.rtbProjectGoals.Size = new System.Drawing.Size(320, 155);
            this.rtbProjectGoals.TabIndex = 28;
            // 
            // grpBusinessObjectives
            // 
            this.grpBusinessObjectives.Controls.Add(this.rtbBusinessObjectives);
            this.grpBusinessObjectives.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpBusinessObjectives.Location = new System.Drawing.Point(333, 3);
            this.grpBusinessObjectives.Name = "grpBusinessObjectives";
            this.grpBusinessObjectives.Size = new System.Drawing.Size(324, 174);
            this.grpBusinessObjectives.TabIndex = 27;
            this.grpBusinessObjectives.TabStop = false;
            this.grpBusinessObjectives.Text = "Business Objectives";
            // 
            // rtbBusinessObjectives
            // 
            this.rtbBusinessObjectives.BodyHtml = null;
            this.rtbBusinessObjectives.BodyText = null;
            this.rtbBusinessObjectives.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtbBusinessObjectives.DocumentText = resources.GetString("rtbBusinessObjectives.DocumentText");
            this.rtbBusinessObjectives.EditorBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.rtbBusinessObjectives.EditorForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.rtbBusinessObjectives.FontSize = GaldaLor.eSOW.ControlLibrary.FontSize.Three;
            this.rtbBusinessObjectives.Location = new System.Drawing.Point(3, 16);
            this.rtbBusinessObjectives.Name = "rtbBusinessObjectives";
            this.rtbBusinessObjectives.ShowToolStrip = true;
            this.rtbBusinessObjectives.Size = new System.Drawing.Size(318, 155);
            this.rtbBusinessObjectives.TabIndex = 27;
            // 
            // grpExecutiveSummary
            // 
            this.grpExecutiveSummary.Controls.Add(this.rtbExecutiveSummary);
            this.grpExecutiveSummary.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpExecutiveSummary.Location = new System.Drawing.Point(3, 3);
            this.grpExecutiveSummary.Name = "grpExecutiveSummary";
            this.grpExecutiveSummary.Size = new System.Drawing.Size(324, 174);
            this.grpExecutiveSummary.TabIndex = 26;
            this.grpExecutiveSummary.TabStop = false;
            this.grpExecutiveSummary.Text = "Executive Summary";
            // 
            // rtbExecutiveSummary
            // 
            this.rtbExecutiveSummary.BodyHtml = null;
            this.rtbExecutiveSummary.BodyText = null;
            this.rtbExecutiveSummary.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtbExecutiveSummary.DocumentText = resources.GetString("rtbExecutiveSummary.DocumentText");
            this.rtbExecutiveSummary.EditorBackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.rtbExecutiveSummary.EditorForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.rtbExecutiveSummary.FontSize = GaldaLor.eSOW.ControlLibrary.FontSize.Three;
            this.rtbExecutiveSummary.Location = new System.Drawing.Point(3, 16);
            this.rtbExecutiveSummary.Name = "rtbExecutiveSummary";
            this.rtbExecutiveSummary.ShowToolStrip = true;
            this.rtbExecutiveSummary.Size = new System.Drawing.Size(318, 155);
            this.rtbExecutiveSummary.TabIndex = 26;
            // 
            // pnlInnerSecondRow
            // 
            this.pnlInnerSecondRow.Controls.Add(this.pnlSecondRowTable);
            this.pnlInnerSecondRow.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlInnerSecondRow.Location = new System.Drawing.Point(3, 127);
            this.pnlInnerSecondRow.Name = "pnlInnerSecondRow";
            this.pnlInnerSecondRow.Size = new System.Drawing.Size(992, 1);
            this.pnlInnerSecondRow.TabIndex = 2;
            // 
            // pnlSecondRowTable
            // 
            this.pnlSecondRowTable.ColumnCount = 2;
            this.pnlSecondRowTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33F));
            this.pnlSecondRowTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67F));
            this.pnlSecondRowTable.Controls.Add(this.pnlEstimatePurchaseTable, 0, 0);
            this.pnlSecondRowTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlSecondRowTable.Location = new System.Drawing.Point(0, 0);
            this.pnlSecondRowTable.Name = "pnlSecondRowTable";
            this.pnlSecondRowTable.RowCount = 1;
            this.pnlSecondRowTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlSecondRowTable.Size = new System.Drawing.Size(992, 1);
            this.pnlSecondRowTable.TabIndex = 6;
            // 
            // pnlEstimatePurchaseTable
            // 
            this.pnlEstimatePurchaseTable.ColumnCount = 1;
            this.pnlEstimatePurchaseTable.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlEstimatePurchaseTable.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlEstimatePurchaseTable.Location = new System.Drawing.Point(3, 3);
            this.pnlEstimatePurchaseTable.Name = "pnlEstimatePurchaseTable";
            this.pnlEstimatePurchaseTable.RowCount = 3;
            this.pnlEstimatePurchaseTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlEstimatePurchaseTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0F));
            this.pnlEstimatePurchaseTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlEstimatePurchaseTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlEstimatePurchaseTable.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.pnlEstimatePurchaseTable.Size = new System.Drawing.Size(321, 1);
            this.pnlEstimatePurchaseTable.TabIndex = 10;
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.ColumnCount = 2;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45F));
            this.tableLayoutPanel1.Controls.Add(this.grpConsultingSolutionType, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.grpSechudleOfPerformance, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.grpPurchasedFrom, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.grpSiteOfProffServicePerformance, 0, 2);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 127);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 3;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(992, 304);
            this.tableLayoutPanel1.TabIndex = 2;
            // 
            // grpConsultingSolutionType
            // 
            this.grpConsultingSolutionType.Controls.Add(this.panel1);
            this.grpConsultingSolutionType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpConsultingSolutionType.Location = new System.Drawing.Point(551, 3);
            this.grpConsultingSolutionType.Margin = new System.Windows.Forms.Padding(6, 3, 3, 3);
            this.grpConsultingSolutionType.Name = "grpConsultingSolutionType";
            this.tableLayoutPanel1.SetRowSpan(this.grpConsultingSolutionType, 3);
            this.grpConsultingSolutionType.Size = new System.Drawing.Size(438, 298);
            this.grpConsultingSolutionType.TabIndex = 8;
            this.grpConsultingSolutionType.TabStop = false;
            this.grpConsultingSolutionType.Text = "Consulting Solution Type";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.grdSolutionType);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(3, 16);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(432, 279);
            this.panel1.TabIndex = 41;
            // 
            // grdSolutionType
            // 
            this.grdSolutionType.AllowDragSelectedCols = true;
            gridBaseStyle1.Name = "Column Header";
            gridBaseStyle1.StyleInfo.BaseStyle = "Header";
            gridBaseStyle1.StyleInfo.CellType = "ColumnHeaderCell";
            gridBaseStyle1.StyleInfo.Enabled = false;
            gridBaseStyle1.StyleInfo.Font.Bold = false;
            gridBaseStyle1.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center;
            gridBaseStyle2.Name = "Header";
            gridBaseStyle2.StyleInfo.Borders.Bottom = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle2.StyleInfo.Borders.Left = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle2.StyleInfo.Borders.Right = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle2.StyleInfo.Borders.Top = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle2.StyleInfo.CellType = "Header";
            gridBaseStyle2.StyleInfo.Font.Bold = true;
            gridBaseStyle2.StyleInfo.Interior = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control);
            gridBaseStyle2.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle;
            gridBaseStyle3.Name = "Row Header";
            gridBaseStyle3.StyleInfo.BaseStyle = "Header";
            gridBaseStyle3.StyleInfo.CellType = "RowHeaderCell";
            gridBaseStyle3.StyleInfo.Enabled = true;
            gridBaseStyle3.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left;
            gridBaseStyle4.Name = "Standard";
            gridBaseStyle4.StyleInfo.CheckBoxOptions.CheckedValue = "True";
            gridBaseStyle4.StyleInfo.CheckBoxOptions.UncheckedValue = "False";
            gridBaseStyle4.StyleInfo.Interior = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Window);
            this.grdSolutionType.BaseStylesMap.AddRange(new Syncfusion.Windows.Forms.Grid.GridBaseStyle[] {
            gridBaseStyle1,
            gridBaseStyle2,
            gridBaseStyle3,
            gridBaseStyle4});
            this.grdSolutionType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdSolutionType.EnableAddNew = false;
            this.grdSolutionType.Location = new System.Drawing.Point(0, 0);
            this.grdSolutionType.Name = "grdSolutionType";
            this.grdSolutionType.OptimizeInsertRemoveCells = true;
            this.grdSolutionType.Properties.RowHeaders = false;
            this.grdSolutionType.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.SolidColor;
            this.grdSolutionType.Size = new System.Drawing.Size(432, 279);
            this.grdSolutionType.SmartSizeBox = false;
            this.grdSolutionType.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.None;
            this.grdSolutionType.TabIndex = 8;
            this.grdSolutionType.Text = "gridDataBoundGrid1";
            this.grdSolutionType.UseListChangedEvent = true;
            this.grdSolutionType.UseRightToLeftCompatibleTextBox = true;
            this.grdSolutionType.CurrentCellChanged += new System.EventHandler(this.grdSolutionType_CurrentCellChanged);
            this.grdSolutionType.CheckBoxClick += new Syncfusion.Windows.Forms.Grid.GridCellClickEventHandler(this.grdSolutionType_CheckBoxClick);
            this.grdSolutionType.CurrentCellKeyPress += new System.Windows.Forms.KeyPressEventHandler(this.grdSolutionType_CurrentCellKeyPress);
            this.grdSolutionType.KeyDown += new System.Windows.Forms.KeyEventHandler(this.grdSolutionType_KeyDown);
            this.grdSolutionType.Validating += new System.ComponentModel.CancelEventHandler(this.grdSolutionType_Validating);
            this.grdSolutionType.Validated += new System.EventHandler(this.grdSolutionType_Validated);
            // 
            // grpSechudleOfPerformance
            // 
            this.grpSechudleOfPerformance.Controls.Add(this.dateStopDate);
            this.grpSechudleOfPerformance.Controls.Add(this.dateStart);
            this.grpSechudleOfPerformance.Controls.Add(this.lblStopDate);
            this.grpSechudleOfPerformance.Controls.Add(this.lblStartDate);
            this.grpSechudleOfPerformance.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpSechudleOfPerformance.Location = new System.Drawing.Point(3, 3);
            this.grpSechudleOfPerformance.Name = "grpSechudleOfPerformance";
            this.grpSechudleOfPerformance.Size = new System.Drawing.Size(539, 54);
            this.grpSechudleOfPerformance.TabIndex = 5;
            this.grpSechudleOfPerformance.TabStop = false;
            this.grpSechudleOfPerformance.Text = "Schedule of Performance";
            // 
            // dateStopDate
            // 
            this.dateStopDate.CustomFormat = "dd  MMM  yyyy";
            this.dateStopDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateStopDate.Location = new System.Drawing.Point(302, 20);
            this.dateStopDate.Name = "dateStopDate";
            this.dateStopDate.Size = new System.Drawing.Size(92, 20);
            this.dateStopDate.TabIndex = 6;
            this.dateStopDate.Tag = "required";
            this.dateStopDate.Leave += new System.EventHandler(this.dateStopDate_Leave);
            // 
            // dateStart
            // 
            this.dateStart.CustomFormat = "dd  MMM  yyyy";
            this.dateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateStart.Location = new System.Drawing.Point(101, 17);
            this.dateStart.Name = "dateStart";
            this.dateStart.Size = new System.Drawing.Size(94, 20);
            this.dateStart.TabIndex = 5;
            this.dateStart.Tag = "required";
            this.dateStart.Leave += new System.EventHandler(this.dateStart_Leave);
            // 
            // lblStopDate
            // 
            this.lblStopDate.AutoSize = true;
            this.lblStopDate.Location = new System.Drawing.Point(201, 24);
            this.lblStopDate.Name = "lblStopDate";
            this.lblStopDate.Size = new System.Drawing.Size(95, 13);
            this.lblStopDate.TabIndex = 1006;
            this.lblStopDate.Text = "Estimate End Date";
            // 
            // lblStartDate
            // 
            this.lblStartDate.AutoSize = true;
            this.lblStartDate.Location = new System.Drawing.Point(3, 24);
            this.lblStartDate.Name = "lblStartDate";
            this.lblStartDate.Size = new System.Drawing.Size(98, 13);
            this.lblStartDate.TabIndex = 1005;
            this.lblStartDate.Text = "Estimate Start Date";
            // 
            // grpPurchasedFrom
            // 
            this.grpPurchasedFrom.Controls.Add(this.lblChannel);
            this.grpPurchasedFrom.Controls.Add(this.lblDirect);
            this.grpPurchasedFrom.Controls.Add(this.rdoChannel);
            this.grpPurchasedFrom.Controls.Add(this.rdoDirect);
            this.grpPurchasedFrom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpPurchasedFrom.Location = new System.Drawing.Point(3, 63);
            this.grpPurchasedFrom.Name = "grpPurchasedFrom";
            this.grpPurchasedFrom.Size = new System.Drawing.Size(539, 54);
            this.grpPurchasedFrom.TabIndex = 7;
            this.grpPurchasedFrom.TabStop = false;
            this.grpPurchasedFrom.Text = "Purchased From";
            // 
            // lblChannel
            // 
            this.lblChannel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblChannel.AutoSize = true;
            this.lblChannel.Location = new System.Drawing.Point(100, 18);
            this.lblChannel.Name = "lblChannel";
            this.lblChannel.Size = new System.Drawing.Size(46, 13);
            this.lblChannel.TabIndex = 10;
            this.lblChannel.Text = "Channel";
            // 
            // lblDirect
            // 
            this.lblDirect.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDirect.AutoSize = true;
            this.lblDirect.Location = new System.Drawing.Point(29, 16);
            this.lblDirect.Name = "lblDirect";
            this.lblDirect.Size = new System.Drawing.Size(35, 13);
            this.lblDirect.TabIndex = 9;
            this.lblDirect.Text = "Direct";
            // 
            // rdoChannel
            // 
            this.rdoChannel.AutoSize = true;
            this.rdoChannel.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.rdoChannel.Location = new System.Drawing.Point(81, 19);
            this.rdoChannel.Name = "rdoChannel";
            this.rdoChannel.Size = new System.Drawing.Size(13, 12);
            this.rdoChannel.TabIndex = 7;
            this.rdoChannel.TabStop = true;
            this.rdoChannel.UseVisualStyleBackColor = true;
            // 
            // rdoDirect
            // 
            this.rdoDirect.AutoSize = true;
            this.rdoDirect.FlatStyle = System.Windows.Forms.FlatStyle.Popup;
            this.rdoDirect.Location = new System.Drawing.Point(10, 18);
            this.rdoDirect.Name = "rdoDirect";
            this.rdoDirect.Size = new System.Drawing.Size(13, 12);
            this.rdoDirect.TabIndex = 7;
            this.rdoDirect.TabStop = true;
            this.rdoDirect.UseVisualStyleBackColor = true;
            // 
            // grpSiteOfProffServicePerformance
            // 
            this.grpSiteOfProffServicePerformance.Controls.Add(this.grdSiteOfProffServicePerformance);
            this.grpSiteOfProffServicePerformance.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grpSiteOfProffServicePerformance.Location = new System.Drawing.Point(3, 123);
            this.grpSiteOfProffServicePerformance.Name = "grpSiteOfProffServicePerformance";
            this.grpSiteOfProffServicePerformance.Size = new System.Drawing.Size(539, 178);
            this.grpSiteOfProffServicePerformance.TabIndex = 29;
            this.grpSiteOfProffServicePerformance.TabStop = false;
            this.grpSiteOfProffServicePerformance.Text = "Site of Professional Services Performance";
            // 
            // grdSiteOfProffServicePerformance
            // 
            this.grdSiteOfProffServicePerformance.AllowDragSelectedCols = true;
            gridBaseStyle5.Name = "Column Header";
            gridBaseStyle5.StyleInfo.BaseStyle = "Header";
            gridBaseStyle5.StyleInfo.CellType = "ColumnHeaderCell";
            gridBaseStyle5.StyleInfo.Enabled = false;
            gridBaseStyle5.StyleInfo.Font.Bold = false;
            gridBaseStyle5.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Center;
            gridBaseStyle6.Name = "Header";
            gridBaseStyle6.StyleInfo.Borders.Bottom = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle6.StyleInfo.Borders.Left = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle6.StyleInfo.Borders.Right = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle6.StyleInfo.Borders.Top = new Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid);
            gridBaseStyle6.StyleInfo.CellType = "Header";
            gridBaseStyle6.StyleInfo.Font.Bold = true;
            gridBaseStyle6.StyleInfo.Interior = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control);
            gridBaseStyle6.StyleInfo.VerticalAlignment = Syncfusion.Windows.Forms.Grid.GridVerticalAlignment.Middle;
            gridBaseStyle7.Name = "Row Header";
            gridBaseStyle7.StyleInfo.BaseStyle = "Header";
            gridBaseStyle7.StyleInfo.CellType = "RowHeaderCell";
            gridBaseStyle7.StyleInfo.Enabled = true;
            gridBaseStyle7.StyleInfo.HorizontalAlignment = Syncfusion.Windows.Forms.Grid.GridHorizontalAlignment.Left;
            gridBaseStyle8.Name = "Standard";
            gridBaseStyle8.StyleInfo.CheckBoxOptions.CheckedValue = "True";
            gridBaseStyle8.StyleInfo.CheckBoxOptions.UncheckedValue = "False";
            gridBaseStyle8.StyleInfo.Interior = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Window);
            this.grdSiteOfProffServicePerformance.BaseStylesMap.AddRange(new Syncfusion.Windows.Forms.Grid.GridBaseStyle[] {
            gridBaseStyle5,
            gridBaseStyle6,
            gridBaseStyle7,
            gridBaseStyle8});
            this.grdSiteOfProffServicePerformance.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdSiteOfProffServicePerformance.Location = new System.Drawing.Point(3, 16);
            this.grdSiteOfProffServicePerformance.Name = "grdSiteOfProffServicePerformance";
            this.grdSiteOfProffServicePerformance.OptimizeInsertRemoveCells = true;
            this.grdSiteOfProffServicePerformance.ShowCurrentCellBorderBehavior = Syncfusion.Windows.Forms.Grid.GridShowCurrentCellBorder.SolidHorzLine;
            this.grdSiteOfProffServicePerformance.Size = new System.Drawing.Size(533, 159);
            this.grdSiteOfProffServicePerformance.SmartSizeBox = false;
            this.grdSiteOfProffServicePerformance.SortBehavior = Syncfusion.Windows.Forms.Grid.GridSortBehavior.SortMultiColumns;
            this.grdSiteOfProffServicePerformance.TabIndex = 29;
            this.grdSiteOfProffServicePerformance.Text = "gridDataBoundGrid1";
            this.grdSiteOfProffServicePerformance.UseListChangedEvent = true;
            this.grdSiteOfProffServicePerformance.UseRightToLeftCompatibleTextBox = true;
            this.grdSiteOfProffServicePerformance.CellClick += new Syncfusion.Windows.Forms.Grid.GridCellClickEventHandler(this.grdSiteOfProffServicePerformance_CellClick);
            // 
            // errCountry
            // 
            this.errCountry.ContainerControl = this;
            this.errCountry.Tag = "2";
            // 
            // errSowNumber
            // 
            this.errSowNumber.ContainerControl = this;
            this.errSowNumber.Tag = "2";
            // 
            // errStartDate
            // 
            this.errStartDate.ContainerControl = this;
            this.errStartDate.Tag = "2";
            // 
            // errEndDate
            // 
            this.errEndDate.ContainerControl = this;
            this.errEndDate.Tag = "2";
            // 
            // errConsultingSolution
            // 
            this.errConsultingSolution.ContainerControl = this;
            this.errConsultingSolution.Tag = "2";
            // 
            // ProjectDetails
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.AutoScroll = true;
            this.Controls.Add(this.pnlMainTable);
            this.Name = "ProjectDetails";
            this.Size = new System.Drawing.Size(998, 620);
            this.Load += new System.EventHandler(this.ProjectDetails_Final_Load);
            this.DockChanged += new System.EventHandler(this.ProjectDetails_DockChanged);
            this.pnlMainTable.ResumeLayout(false);
            this.grpCustomerServiceOrderRequirements.ResumeLayout(false);
            this.pnlTableTopRow.ResumeLayout(false);
            this.tableLayoutPanel3.ResumeLayout(false);
            this.grpSowNo.ResumeLayout(false);
            this.grpSowNo.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.tableLayoutPanel4.ResumeLayout(false);
            this.tableLayoutPanel4.PerformLayout();
            this.pnlBottomInnerTable.ResumeLayout(false);
            this.grpProjectGoals.ResumeLayout(false);
            this.grpBusinessObjectives.ResumeLayout(false);
            this.grpExecutiveSummary.ResumeLayout(false);
            this.pnlInnerSecondRow.ResumeLayout(false);
            this.pnlSecondRowTable.ResumeLayout(false);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.grpConsultingSolutionType.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdSolutionType)).EndInit();
            this.grpSechudleOfPerformance.ResumeLayout(false);
            this.grpSechudleOfPerformance.PerformLayout();
            this.grpPurchasedFrom.ResumeLayout(false);
            this.grpPurchasedFrom.PerformLayout();
            this.grpSiteOfProffServicePerformance.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdSiteOfProffServicePerformance)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errCountry)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errSowNumber)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errStartDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errEndDate)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.errConsultingSolution)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.TableLayoutPanel pnlMainTable;
        private System.Windows.Forms.TableLayoutPanel pnlBottomInnerTable;
        internal System.Windows.Forms.GroupBox grpExecutiveSummary;
        private GaldaLor.eSOW.ControlLibrary.RichTextBox rtbExecutiveSummary;
        internal System.Windows.Forms.GroupBox grpBusinessObjectives;
        private GaldaLor.eSOW.ControlLibrary.RichTextBox rtbBusinessObjectives;
        internal System.Windows.Forms.GroupBox grpProjectGoals;
        private GaldaLor.eSOW.ControlLibrary.RichTextBox rtbProjectGoals;
        private System.Windows.Forms.Panel pnlInnerSecondRow;
        internal System.Windows.Forms.GroupBox grpSechudleOfPerformance;
        internal System.Windows.Forms.Label lblStopDate;
        internal System.Windows.Forms.Label lblStartDate;
        internal System.Windows.Forms.GroupBox grpPurchasedFrom;
        internal System.Windows.Forms.RadioButton rdoChannel;
        internal System.Windows.Forms.RadioButton rdoDirect;
        internal System.Windows.Forms.GroupBox grpCustomerServiceOrderRequirements;
        internal System.Windows.Forms.GroupBox grpSowNo;
        internal System.Windows.Forms.TextBox txtSowNo;
        internal System.Windows.Forms.Label lblUrl;
        internal System.Windows.Forms.Label lblApplicable;
        internal System.Windows.Forms.Label lblPurchaseOrder;
        internal System.Windows.Forms.TextBox txtApplicable;
        internal System.Windows.Forms.TextBox txtPurchaseOrder;
        internal System.Windows.Forms.ComboBox ddServiceRecipientCountry;
        internal System.Windows.Forms.Label lblServiceRecipientCountry;
        internal System.Windows.Forms.GroupBox grpSiteOfProffServicePerformance;
        private Syncfusion.Windows.Forms.Grid.GridDataBoundGrid grdSiteOfProffServicePerformance;
        private System.Windows.Forms.DateTimePicker dateStart;
        private System.Windows.Forms.DateTimePicker dateStopDate;
        private System.Windows.Forms.Label lblChannel;
        private System.Windows.Forms.Label lblDirect;
        private System.Windows.Forms.ErrorProvider errCountry;
        private System.Windows.Forms.ErrorProvider errSowNumber;
        private System.Windows.Forms.TableLayoutPanel pnlSecondRowTable;
        private System.Windows.Forms.TableLayoutPanel pnlEstimatePurchaseTable;
        private System.Windows.Forms.TableLayoutPanel pnlTableTopRow;
        private System.Windows.Forms.ErrorProvider errStartDate;
        private System.Windows.Forms.ErrorProvider errEndDate;
        private System.Windows.Forms.LinkLabel linkLabel1;
        internal System.Windows.Forms.ComboBox ddZone;
        internal System.Windows.Forms.Label lblZone;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel3;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel4;
        private System.Windows.Forms.Panel panel1;
        public Syncfusion.Windows.Forms.Grid.GridDataBoundGrid grdSolutionType;
        private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
        internal System.Windows.Forms.GroupBox grpConsultingSolutionType;
        private System.Windows.Forms.ErrorProvider errConsultingSolution;
    }
}
