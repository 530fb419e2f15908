/*
 * Lays out three tabs: task and deliverable trees, grids and edit panels, plus a summary chart.
 */
using System;
using System.Windows.Forms;
using RichTextBox = GaldaLor.eSOW.ControlLibrary.RichTextBox;
using FontSize = GaldaLor.eSOW.ControlLibrary.FontSize;

namespace GaldaLor.eSOW
{
    public partial class ProjectScope : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Needs _managerClass set beforehand, because the summary graph is built with it; both
        /// grids share one wbs dataset.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo treeNodeAdvStyleInfo1 = new Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo();
            Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor gridColumnDescriptor1 = new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor();
            Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor gridColumnDescriptor2 = new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor();
            Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor gridColumnDescriptor3 = new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor();
            Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor gridColumnDescriptor4 = new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ProjectScope));
            Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo treeNodeAdvStyleInfo2 = new Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo();
            Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor gridColumnDescriptor5 = new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor();
            this.tbProjectScope = new System.Windows.Forms.TabControl();
            this.tabWbsTask = new System.Windows.Forms.TabPage();
            this.baseSP = new System.Windows.Forms.SplitContainer();
            this.panLeftBody = new System.Windows.Forms.Panel();
            this.treeViewWbs = new Syncfusion.Windows.Forms.Tools.TreeViewAdv();
            this.panTSTV = new System.Windows.Forms.Panel();
            this.tsTV = new System.Windows.Forms.ToolStrip();
            this.txtSearch = new System.Windows.Forms.ToolStripTextBox();
            this.btnTaskFind = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.btnCollapse = new System.Windows.Forms.ToolStripButton();
            this.btnExpand = new System.Windows.Forms.ToolStripButton();
            this.rightSP = new System.Windows.Forms.SplitContainer();
            this.panMiddleBody = new System.Windows.Forms.Panel();
            this.grdWbsTask = new Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl();
            this.wbsProjectScope = new GaldaLor.eSOW.Schema.wbs();
            this.panTSGrid = new System.Windows.Forms.Panel();
            this.tsGrid = new System.Windows.Forms.ToolStrip();
            this.upArrow = new System.Windows.Forms.ToolStripButton();
            this.arrowDown = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.toolRemove = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.toolAdd = new System.Windows.Forms.ToolStripDropDownButton();
            this.addAdhocSubTask = new System.Windows.Forms.ToolStripMenuItem();
            this.addAdhocDeliverable = new System.Windows.Forms.ToolStripMenuItem();
            this.tsZeroLevelSubTask = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator9 = new System.Windows.Forms.ToolStripSeparator();
            this.btnGrdTaskCollapseAll = new System.Windows.Forms.ToolStripButton();
            this.btnGrdTaskExpandAll = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator13 = new System.Windows.Forms.ToolStripSeparator();
            this.toolBtnReset = new System.Windows.Forms.ToolStripButton();
            this.panRightBody = new System.Windows.Forms.Panel();
            this.tblSubTaskInfo = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel3 = new System.Windows.Forms.TableLayoutPanel();
            this.lblConstantHours = new System.Windows.Forms.Label();
            this.txtConstantHours = new System.Windows.Forms.TextBox();
            this.lblTotalHours = new System.Windows.Forms.Label();
            this.txtTotalHours = new System.Windows.Forms.TextBox();
            this.lblMultiplier = new System.Windows.Forms.Label();
            this.txtMultiplier = new System.Windows.Forms.TextBox();
            this.tableLayoutPanel8 = new System.Windows.Forms.TableLayoutPanel();
            this.txtUom = new System.Windows.Forms.TextBox();
            this.txtVariables = new System.Windows.Forms.TextBox();
            this.lblVariables = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.chkSaveInLib = new System.Windows.Forms.CheckBox();
            this.pnlDelAndCat = new System.Windows.Forms.TableLayoutPanel();
            this.lblCategory = new System.Windows.Forms.Label();
            this.pnlDelInfo = new System.Windows.Forms.Panel();
            this.pnlDelcmb = new System.Windows.Forms.Panel();
            this.cmbAdhocDel = new System.Windows.Forms.ComboBox();
            this.cmbWBSDel = new System.Windows.Forms.ComboBox();
            this.cmbCategory = new System.Windows.Forms.ComboBox();
            this.lblDeliverable = new System.Windows.Forms.Label();
            this.rtfLongDesc = new RichTextBox();
            this.rtfShortDesc = new RichTextBox();
            this.lblLongDesc = new System.Windows.Forms.Label();
            this.cmbResourceType = new System.Windows.Forms.ComboBox();
            this.tblBuAndPractice = new System.Windows.Forms.TableLayoutPanel();
            this.lblBu = new System.Windows.Forms.Label();
            this.txtBu = new System.Windows.Forms.TextBox();
            this.lblPractice = new System.Windows.Forms.Label();
            this.txtPractice = new System.Windows.Forms.TextBox();
            this.tableLayoutPanel7 = new System.Windows.Forms.TableLayoutPanel();
            this.btnSave = new System.Windows.Forms.Button();
            this.btnRemove = new System.Windows.Forms.Button();
            this.btnAdHocLibDelete = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.txtName = new System.Windows.Forms.TextBox();
            this.lblResourceType = new System.Windows.Forms.Label();
            this.lblShortDesc = new System.Windows.Forms.Label();
            this.panEditableArea = new System.Windows.Forms.Panel();
            this.txtID = new System.Windows.Forms.TextBox();
            this.toolStrip2 = new System.Windows.Forms.ToolStrip();
            this.tsTaskCaption = new System.Windows.Forms.ToolStripLabel();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.toolStripSeparator4 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSeparator5 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripDropDownButton1 = new System.Windows.Forms.ToolStripDropDownButton();
            this.toolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem2 = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripButton5 = new System.Windows.Forms.ToolStripButton();
            this.tabDeliverables = new System.Windows.Forms.TabPage();
            this.spDeliverables = new System.Windows.Forms.SplitContainer();
            this.panDelLeftTV = new System.Windows.Forms.Panel();
            this.tblTaskInfo = new System.Windows.Forms.TableLayoutPanel();
            this.label9 = new System.Windows.Forms.Label();
            this.txtWbsTaskName = new System.Windows.Forms.TextBox();
            this.label10 = new System.Windows.Forms.Label();
            this.tableLayoutPanel12 = new System.Windows.Forms.TableLayoutPanel();
            this.button4 = new System.Windows.Forms.Button();
            this.btnWbsTaskSave = new System.Windows.Forms.Button();
            this.txtTaskDescription = new RichTextBox();
            this.treeViewDeliverables = new Syncfusion.Windows.Forms.Tools.TreeViewAdv();
            this.panDelLeftTS = new System.Windows.Forms.Panel();
            this.toolStrip5 = new System.Windows.Forms.ToolStrip();
            this.txtDeliverableSearch = new System.Windows.Forms.ToolStripTextBox();
            this.btnDelSearch = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator6 = new System.Windows.Forms.ToolStripSeparator();
            this.imgCollapse = new System.Windows.Forms.ToolStripButton();
            this.imgExpand = new System.Windows.Forms.ToolStripButton();
            this.spDelRight = new System.Windows.Forms.SplitContainer();
            this.panDelMiddle = new System.Windows.Forms.Panel();
            this.grdDeliverables = new Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl();
            this.panDelGridTS = new System.Windows.Forms.Panel();
            this.toolStrip6 = new System.Windows.Forms.ToolStrip();
            this.btnDeliverableUp = new System.Windows.Forms.ToolStripButton();
            this.btnDeliverableDown = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator7 = new System.Windows.Forms.ToolStripSeparator();
            this.btnRemoveDeliverable = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator8 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripDropDownButton3 = new System.Windows.Forms.ToolStripDropDownButton();
            this.btnAddAdhocTask = new System.Windows.Forms.ToolStripMenuItem();
            this.btnAddAdHocDeliverable = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator12 = new System.Windows.Forms.ToolStripSeparator();
            this.btnGrdDelCollapseAll = new System.Windows.Forms.ToolStripButton();
            this.btnGrdDelExpandAll = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator14 = new System.Windows.Forms.ToolStripSeparator();
            this.toolBtnDelReset = new System.Windows.Forms.ToolStripButton();
            this.panDelRightBody = new System.Windows.Forms.Panel();
            this.tblDeliverableInfo = new System.Windows.Forms.TableLayoutPanel();
            this.txtDeliverableID = new System.Windows.Forms.TextBox();
            this.tableLayoutPanel6 = new System.Windows.Forms.TableLayoutPanel();
            this.btnDelSave = new System.Windows.Forms.Button();
            this.btnDelRemove = new System.Windows.Forms.Button();
            this.btnAdHocDelLibDelete = new System.Windows.Forms.Button();
            this.chkDelDoSaveinLib = new System.Windows.Forms.CheckBox();
            this.label11 = new System.Windows.Forms.Label();
            this.txtDeliverableName = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.lblMessage = new System.Windows.Forms.Label();
            this.txtDeliDesc = new RichTextBox();
            this.pnlAdhocWBSSubtask = new System.Windows.Forms.Panel();
            this.cmbWBSSubTask = new System.Windows.Forms.ComboBox();
            this.lblSubTask = new System.Windows.Forms.Label();
            this.cmbAdhocSubTask = new System.Windows.Forms.ComboBox();
            this.panDelRightTop = new System.Windows.Forms.Panel();
            this.toolStrip3 = new System.Windows.Forms.ToolStrip();
            this.tsDelRightCaption = new System.Windows.Forms.ToolStripLabel();
            this.toolStrip4 = new System.Windows.Forms.ToolStrip();
            this.toolStripSeparator10 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripSeparator11 = new System.Windows.Forms.ToolStripSeparator();
            this.toolStripDropDownButton2 = new System.Windows.Forms.ToolStripDropDownButton();
            this.toolStripMenuItem3 = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripMenuItem4 = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripButton2 = new System.Windows.Forms.ToolStripButton();
            this.tabProjectSummary = new System.Windows.Forms.TabPage();
            this.ucSubTaskGraph = new GaldaLor.eSOW.UserControls.SubTaskGraph(_managerClass);
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.lblUom = new System.Windows.Forms.Label();
            this.tblTask = new System.Windows.Forms.TableLayoutPanel();
            this.tblTaskButtons = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel5 = new System.Windows.Forms.TableLayoutPanel();
            this.label8 = new System.Windows.Forms.Label();
            this.txtTaskName = new System.Windows.Forms.TextBox();
            this.txtTaskDesc = new RichTextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.tableLayoutPanel9 = new System.Windows.Forms.TableLayoutPanel();
            this.btnTaskCancel = new System.Windows.Forms.Button();
            this.btnTaskSave = new System.Windows.Forms.Button();
            this.tableLayoutPanel10 = new System.Windows.Forms.TableLayoutPanel();
            this.label4 = new System.Windows.Forms.Label();
            this.textBox1 = new System.Windows.Forms.TextBox();
            this.richTextBox1 = new RichTextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.tableLayoutPanel11 = new System.Windows.Forms.TableLayoutPanel();
            this.button1 = new System.Windows.Forms.Button();
            this.button2 = new System.Windows.Forms.Button();
            this.gridGroupingControl1 = new Syncfusion.Windows.Forms.Grid.Grouping.GridGroupingControl();
            this.epName = new System.Windows.Forms.ErrorProvider(this.components);
            this.epBU = new System.Windows.Forms.ErrorProvider(this.components);
            this.epConstantHours = new System.Windows.Forms.ErrorProvider(this.components);
            this.epPractice = new System.Windows.Forms.ErrorProvider(this.components);
            this.epShortDesc = new System.Windows.Forms.ErrorProvider(this.components);
            this.epLongDesc = new System.Windows.Forms.ErrorProvider(this.components);
            this.epVariable = new System.Windows.Forms.ErrorProvider(this.components);
            this.epCategory = new System.Windows.Forms.ErrorProvider(this.components);
            this.epUOM = new System.Windows.Forms.ErrorProvider(this.components);
            this.epResourceType = new System.Windows.Forms.ErrorProvider(this.components);
            this.epMultiplier = new System.Windows.Forms.ErrorProvider(this.components);
            this.epAdHocSubTask = new System.Windows.Forms.ErrorProvider(this.components);
            this.epDeliverableName = new System.Windows.Forms.ErrorProvider(this.components);
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.tbProjectScope.SuspendLayout();
            this.tabWbsTask.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.baseSP)).BeginInit();
            this.baseSP.Panel1.SuspendLayout();
            this.baseSP.Panel2.SuspendLayout();
            this.baseSP.SuspendLayout();
            this.panLeftBody.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.treeViewWbs)).BeginInit();
            this.panTSTV.SuspendLayout();
            this.tsTV.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rightSP)).BeginInit();
            this.rightSP.Panel1.SuspendLayout();
            this.rightSP.Panel2.SuspendLayout();
            this.rightSP.SuspendLayout();
            this.panMiddleBody.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdWbsTask)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.wbsProjectScope)).BeginInit();
            this.panTSGrid.SuspendLayout();
            this.tsGrid.SuspendLayout();
            this.panRightBody.SuspendLayout();
            this.tblSubTaskInfo.SuspendLayout();
            this.tableLayoutPanel3.SuspendLayout();
            this.tableLayoutPanel8.SuspendLayout();
            this.pnlDelAndCat.SuspendLayout();
            this.pnlDelInfo.SuspendLayout();
            this.pnlDelcmb.SuspendLayout();
            this.tblBuAndPractice.SuspendLayout();
            this.tableLayoutPanel7.SuspendLayout();
            this.panEditableArea.SuspendLayout();
            this.toolStrip2.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            this.tabDeliverables.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spDeliverables)).BeginInit();
            this.spDeliverables.Panel1.SuspendLayout();
            this.spDeliverables.Panel2.SuspendLayout();
            this.spDeliverables.SuspendLayout();
            this.panDelLeftTV.SuspendLayout();
            this.tblTaskInfo.SuspendLayout();
            this.tableLayoutPanel12.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.treeViewDeliverables)).BeginInit();
            this.panDelLeftTS.SuspendLayout();
            this.toolStrip5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.spDelRight)).BeginInit();
            this.spDelRight.Panel1.SuspendLayout();
            this.spDelRight.Panel2.SuspendLayout();
            this.spDelRight.SuspendLayout();
            this.panDelMiddle.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.grdDeliverables)).BeginInit();
            this.panDelGridTS.SuspendLayout();
            this.toolStrip6.SuspendLayout();
            this.panDelRightBody.SuspendLayout();
            this.tblDeliverableInfo.SuspendLayout();
            this.tableLayoutPanel6.SuspendLayout();
            this.pnlAdhocWBSSubtask.SuspendLayout();
            this.panDelRightTop.SuspendLayout();
            this.toolStrip3.SuspendLayout();
            this.toolStrip4.SuspendLayout();
            this.tabProjectSummary.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.tblTask.SuspendLayout();
            this.tableLayoutPanel5.SuspendLayout();
            this.tableLayoutPanel9.SuspendLayout();
            this.tableLayoutPanel10.SuspendLayout();
            this.tableLayoutPanel11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.gridGroupingControl1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epName)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epBU)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epConstantHours)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epPractice)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epShortDesc)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epLongDesc)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epVariable)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epCategory)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epUOM)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epResourceType)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epMultiplier)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epAdHocSubTask)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.epDeliverableName)).BeginInit();
            this.SuspendLayout();
            // 
            // tbProjectScope
            // 
            this.tbProjectScope.Controls.Add(this.tabWbsTask);
            this.tbProjectScope.Controls.Add(this.tabDeliverables);
            this.tbProjectScope.Controls.Add(this.tabProjectSummary);
            this.tbProjectScope.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tbProjectScope.Location = new System.Drawing.Point(0, 0);
            this.tbProjectScope.Name = "tbProjectScope";
            this.tbProjectScope.SelectedIndex = 0;
            this.tbProjectScope.Size = new System.Drawing.Size(993, 650);
            this.tbProjectScope.TabIndex = 3;
            this.tbProjectScope.SelectedIndexChanged += new System.EventHandler(this.tbProjectScope_SelectedIndexChanged);
            this.tbProjectScope.Selected += new System.Windows.Forms.TabControlEventHandler(this.tbProjectScope_Selected);
            // 
            // tabWbsTask
            // 
            this.tabWbsTask.Controls.Add(this.baseSP);
            this.tabWbsTask.Location = new System.Drawing.Point(4, 22);
            this.tabWbsTask.Name = "tabWbsTask";
            this.tabWbsTask.Padding = new System.Windows.Forms.Padding(3);
            this.tabWbsTask.Size = new System.Drawing.Size(985, 624);
            this.tabWbsTask.TabIndex = 0;
            this.tabWbsTask.Text = "Task";
            this.tabWbsTask.UseVisualStyleBackColor = true;
            // 
            // baseSP
            // 
            this.baseSP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.baseSP.Location = new System.Drawing.Point(3, 3);
            this.baseSP.Name = "baseSP";
            this.baseSP.Panel1.Controls.Add(this.panLeftBody);
            this.baseSP.Panel1.Controls.Add(this.panTSTV);
            this.baseSP.Panel2.Controls.Add(this.rightSP);
            this.baseSP.Size = new System.Drawing.Size(979, 618);
            this.baseSP.SplitterDistance = 250;
            this.baseSP.TabIndex = 0;
            this.baseSP.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.baseSP_SplitterMoved);
            // 
            // panLeftBody
            // 
            this.panLeftBody.Controls.Add(this.treeViewWbs);
            this.panLeftBody.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panLeftBody.Location = new System.Drawing.Point(0, 27);
            this.panLeftBody.Name = "panLeftBody";
            this.panLeftBody.Size = new System.Drawing.Size(250, 591);
            this.panLeftBody.TabIndex = 1;
            // 
            // treeViewWbs
            // 
            this.treeViewWbs.AccelerateScrolling = Syncfusion.Windows.Forms.AccelerateScrollingBehavior.Immediate;
            this.treeViewWbs.AllowDrop = true;
            treeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = true;
            treeNodeAdvStyleInfo1.InteractiveCheckBox = true;
            treeNodeAdvStyleInfo1.ShowCheckBox = true;
            this.treeViewWbs.BaseStylePairs.AddRange(new Syncfusion.Windows.Forms.Tools.StyleNamePair[] {
            new Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", treeNodeAdvStyleInfo1)});
            this.treeViewWbs.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeViewWbs.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treeViewWbs.HelpTextControl.Location = new System.Drawing.Point(0, 0);
            this.treeViewWbs.HelpTextControl.Name = "helpText";
            this.treeViewWbs.HelpTextControl.Size = new System.Drawing.Size(49, 15);
            this.treeViewWbs.HelpTextControl.TabIndex = 0;
            this.treeViewWbs.HelpTextControl.Text = "help text";
            this.treeViewWbs.InteractiveCheckBoxes = true;
            this.treeViewWbs.Location = new System.Drawing.Point(0, 0);
            this.treeViewWbs.Margin = new System.Windows.Forms.Padding(3, 50, 3, 3);
            this.treeViewWbs.Name = "treeViewWbs";
            this.treeViewWbs.OwnerDrawNodes = true;
            this.treeViewWbs.ShowCheckBoxes = true;
            this.treeViewWbs.Size = new System.Drawing.Size(250, 591);
            this.treeViewWbs.TabIndex = 2;
            this.treeViewWbs.Text = "treeViewAdv1";
            this.treeViewWbs.ToolTipControl.BackColor = System.Drawing.SystemColors.Info;
            this.treeViewWbs.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treeViewWbs.ToolTipControl.Location = new System.Drawing.Point(0, 0);
            this.treeViewWbs.ToolTipControl.Name = "toolTip";
            this.treeViewWbs.ToolTipControl.Size = new System.Drawing.Size(41, 15);
            this.treeViewWbs.ToolTipControl.TabIndex = 1;
            this.treeViewWbs.ToolTipControl.Text = "toolTip";
            this.treeViewWbs.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.treeViewWbs_ItemDrag);
            this.treeViewWbs.AfterNodePaint += new Syncfusion.Windows.Forms.Tools.TreeNodeAdvPaintEventHandler(this.treeViewWbs_AfterNodePaint);
            this.treeViewWbs.AfterInteractiveChecks += new Syncfusion.Windows.Forms.Tools.TreeNodeAdvEventHandler(this.treeViewWbs_AfterInteractiveChecks);
            this.treeViewWbs.DragEnter += new System.Windows.Forms.DragEventHandler(this.treeViewWbs_DragEnter);
            // 
            // panTSTV
            // 
            this.panTSTV.Controls.Add(this.tsTV);
            this.panTSTV.Dock = System.Windows.Forms.DockStyle.Top;
            this.panTSTV.Location = new System.Drawing.Point(0, 0);
            this.panTSTV.Name = "panTSTV";
            this.panTSTV.Size = new System.Drawing.Size(250, 27);
            this.panTSTV.TabIndex = 0;
            // 
            // tsTV
            // 
            this.tsTV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tsTV.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.txtSearch,
            this.btnTaskFind,
            this.toolStripSeparator1,
            this.btnCollapse,
            this.btnExpand});
            this.tsTV.Location = new System.Drawing.Point(0, 0);
            this.tsTV.Name = "tsTV";
            this.tsTV.Size = new System.Drawing.Size(250, 27);
            this.tsTV.TabIndex = 1;
            this.tsTV.Text = "toolStrip1";
            // 
            // txtSearch
            // 
            this.txtSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtSearch.Name = "txtSearch";
            this.txtSearch.Size = new System.Drawing.Size(120, 27);
            this.txtSearch.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtSearch_KeyPress);
            this.txtSearch.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtSearch_KeyUp);
            this.txtSearch.Click += new System.EventHandler(this.txtSearch_Click);
            // 
            // btnTaskFind
            // 
            this.btnTaskFind.Image = global::GaldaLor.eSOW.Properties.Resources.search_icon;
            this.btnTaskFind.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnTaskFind.Name = "btnTaskFind";
            this.btnTaskFind.Size = new System.Drawing.Size(50, 24);
            this.btnTaskFind.Text = "&Find";
            this.btnTaskFind.Click += new System.EventHandler(this.btnTaskFind_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 27);
            // 
            // btnCollapse
            // 
            this.btnCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnCollapse.Image = global::GaldaLor.eSOW.Properties.Resources.icon_minus;
            this.btnCollapse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.btnCollapse.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnCollapse.Name = "btnCollapse";
            this.btnCollapse.Size = new System.Drawing.Size(23, 24);
            this.btnCollapse.Text = "All ";
            this.btnCollapse.ToolTipText = "Collapse All ";
            this.btnCollapse.Click += new System.EventHandler(this.imgCollapse_Click);
            // 
            // btnExpand
            // 
            this.btnExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnExpand.Image = global::GaldaLor.eSOW.Properties.Resources.icon_plus;
            this.btnExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.btnExpand.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnExpand.Name = "btnExpand";
            this.btnExpand.Size = new System.Drawing.Size(23, 24);
            this.btnExpand.Text = "All";
            this.btnExpand.ToolTipText = "Expand All";
            this.btnExpand.Click += new System.EventHandler(this.imgExpand_Click);
            // 
            // rightSP
            // 
            this.rightSP.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rightSP.Location = new System.Drawing.Point(0, 0);
            this.rightSP.Name = "rightSP";
            this.rightSP.Panel1.Controls.Add(this.panMiddleBody);
            this.rightSP.Panel1.Controls.Add(this.panTSGrid);
            this.rightSP.Panel2.AutoScroll = true;
            this.rightSP.Panel2.Controls.Add(this.panRightBody);
            this.rightSP.Panel2.Controls.Add(this.panEditableArea);
            this.rightSP.Panel2.Margin = new System.Windows.Forms.Padding(0, 0, 13, 0);
            this.rightSP.Size = new System.Drawing.Size(725, 618);
            this.rightSP.SplitterDistance = 431;
            this.rightSP.TabIndex = 0;
            this.rightSP.SplitterMoved += new System.Windows.Forms.SplitterEventHandler(this.rightSP_SplitterMoved);
            // 
            // panMiddleBody
            // 
            this.panMiddleBody.Controls.Add(this.grdWbsTask);
            this.panMiddleBody.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panMiddleBody.Location = new System.Drawing.Point(0, 27);
            this.panMiddleBody.Name = "panMiddleBody";
            this.panMiddleBody.Size = new System.Drawing.Size(431, 591);
            this.panMiddleBody.TabIndex = 2;
            // 
            // grdWbsTask
            // 
            this.grdWbsTask.AllowDrop = true;
            this.grdWbsTask.Appearance.AddNewRecordRowHeaderCell.ShowButtons = Syncfusion.Windows.Forms.Grid.GridShowButtons.Hide;
            this.grdWbsTask.Appearance.RowHeaderCell.ShowButtons = Syncfusion.Windows.Forms.Grid.GridShowButtons.Show;
            this.grdWbsTask.BackColor = System.Drawing.SystemColors.Window;
            this.grdWbsTask.ChildGroupOptions.CaptionText = "{Category} [ {RecordCount} Tasks ]";
            this.grdWbsTask.ChildGroupOptions.IsExpandedInitialValue = true;
            this.grdWbsTask.ChildGroupOptions.ShowCaption = true;
            this.grdWbsTask.ChildGroupOptions.ShowGroupPreview = false;
            this.grdWbsTask.DataMember = "subtask";
            this.grdWbsTask.DataSource = this.wbsProjectScope;
            this.grdWbsTask.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdWbsTask.Location = new System.Drawing.Point(0, 0);
            this.grdWbsTask.Name = "grdWbsTask";
            this.grdWbsTask.Size = new System.Drawing.Size(431, 591);
            this.grdWbsTask.TabIndex = 0;
            this.grdWbsTask.TableDescriptor.ChildGroupOptions.CaptionText = "{Category} [ {RecordCount} Tasks ]";
            this.grdWbsTask.TableDescriptor.ChildGroupOptions.IsExpandedInitialValue = true;
            gridColumnDescriptor1.HeaderText = "Name";
            gridColumnDescriptor1.MappingName = "name";
            gridColumnDescriptor1.Name = "Name";
            gridColumnDescriptor1.ReadOnly = true;
            gridColumnDescriptor1.Width = 250;
            gridColumnDescriptor2.HeaderText = "LOE Variables";
            gridColumnDescriptor2.MappingName = "loe_variables";
            gridColumnDescriptor2.ReadOnly = true;
            gridColumnDescriptor3.HeaderText = "LOE";
            gridColumnDescriptor3.MappingName = "loe_constant_hours";
            gridColumnDescriptor3.Name = "LOE";
            gridColumnDescriptor3.ReadOnly = true;
            gridColumnDescriptor4.HeaderText = "Total";
            gridColumnDescriptor4.MappingName = "total";
            gridColumnDescriptor4.Name = "Total";
            gridColumnDescriptor4.ReadOnly = true;
            this.grdWbsTask.TableDescriptor.Columns.AddRange(new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor[] {
            gridColumnDescriptor1,
            gridColumnDescriptor2,
            gridColumnDescriptor3,
            gridColumnDescriptor4});
            this.grdWbsTask.TableDescriptor.ForceEmptyRelations = true;
            this.grdWbsTask.TableOptions.ShowTreeLines = true;
            this.grdWbsTask.Text = "gridGroupingControl2";
            this.grdWbsTask.TopLevelGroupOptions.CaptionText = "{RecordCount} Tasks";
            this.grdWbsTask.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = false;
            this.grdWbsTask.TopLevelGroupOptions.ShowCaptionPlusMinus = false;
            this.grdWbsTask.VersionInfo = "6.102.0.34";
            this.grdWbsTask.TableControlCellClick += new Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventHandler(this.grdWbsTask_TableControlCellClick);
            this.grdWbsTask.SelectedRecordsChanged += new Syncfusion.Grouping.SelectedRecordsChangedEventHandler(this.grdWbsTask_SelectedRecordsChanged);
            this.grdWbsTask.DragDrop += new System.Windows.Forms.DragEventHandler(this.grdWbsTask_DragDrop);
            this.grdWbsTask.DragEnter += new System.Windows.Forms.DragEventHandler(this.grdWbsTask_DragEnter);
            this.grdWbsTask.DragOver += new System.Windows.Forms.DragEventHandler(this.grdWbsTask_DragOver);
            // 
            // wbsProjectScope
            // 
            this.wbsProjectScope.DataSetName = "wbs";
            this.wbsProjectScope.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // panTSGrid
            // 
            this.panTSGrid.Controls.Add(this.tsGrid);
            this.panTSGrid.Dock = System.Windows.Forms.DockStyle.Top;
            this.panTSGrid.Location = new System.Drawing.Point(0, 0);
            this.panTSGrid.Name = "panTSGrid";
            this.panTSGrid.Size = new System.Drawing.Size(431, 27);
            this.panTSGrid.TabIndex = 1;
            // 
            // tsGrid
            // 
            this.tsGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tsGrid.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.upArrow,
            this.arrowDown,
            this.toolStripSeparator2,
            this.toolRemove,
            this.toolStripSeparator3,
            this.toolAdd,
            this.toolStripSeparator9,
            this.btnGrdTaskCollapseAll,
            this.btnGrdTaskExpandAll,
            this.toolStripSeparator13,
            this.toolBtnReset});
            this.tsGrid.Location = new System.Drawing.Point(0, 0);
            this.tsGrid.Name = "tsGrid";
            this.tsGrid.Size = new System.Drawing.Size(431, 27);
            this.tsGrid.TabIndex = 2;
            this.tsGrid.Text = "toolStrip4";
            // 
            // upArrow
            // 
            this.upArrow.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Up;
            this.upArrow.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.upArrow.Name = "upArrow";
            this.upArrow.Size = new System.Drawing.Size(42, 24);
            this.upArrow.Text = "&Up";
            this.upArrow.Click += new System.EventHandler(this.upArrow_Click);
            this.upArrow.MouseUp += new System.Windows.Forms.MouseEventHandler(this.upArrow_MouseUp);
            // 
            // arrowDown
            // 
            this.arrowDown.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Down;
            this.arrowDown.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.arrowDown.Name = "arrowDown";
            this.arrowDown.Size = new System.Drawing.Size(58, 24);
            this.arrowDown.Text = "&Down";
            this.arrowDown.Click += new System.EventHandler(this.arrowDown_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 27);
            // 
            // toolRemove
            // 
            this.toolRemove.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolRemove.Name = "toolRemove";
            this.toolRemove.Size = new System.Drawing.Size(120, 24);
            this.toolRemove.Text = "&Remove From Scope";
            this.toolRemove.Click += new System.EventHandler(this.toolRemove_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 27);
            // 
            // toolAdd
            // 
            this.toolAdd.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.addAdhocSubTask,
            this.addAdhocDeliverable,
            this.tsZeroLevelSubTask});
            this.toolAdd.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Plus;
            this.toolAdd.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolAdd.Name = "toolAdd";
            this.toolAdd.Size = new System.Drawing.Size(85, 24);
            this.toolAdd.Text = "&Add New";
            // 
            // addAdhocSubTask
            // 
            this.addAdhocSubTask.Name = "addAdhocSubTask";
            this.addAdhocSubTask.Size = new System.Drawing.Size(191, 22);
            this.addAdhocSubTask.Text = "Adhoc Sub Task";
            this.addAdhocSubTask.Click += new System.EventHandler(this.addAdhocSubTask_Click);
            // 
            // addAdhocDeliverable
            // 
            this.addAdhocDeliverable.Name = "addAdhocDeliverable";
            this.addAdhocDeliverable.Size = new System.Drawing.Size(191, 22);
            this.addAdhocDeliverable.Text = "Adhoc Deliverable";
            this.addAdhocDeliverable.Click += new System.EventHandler(this.addAdhocDeliverable_Click);
            // 
            // tsZeroLevelSubTask
            // 
            this.tsZeroLevelSubTask.Name = "tsZeroLevelSubTask";
            this.tsZeroLevelSubTask.Size = new System.Drawing.Size(191, 22);
            this.tsZeroLevelSubTask.Text = "Adhoc Zero Level Text";
            this.tsZeroLevelSubTask.Click += new System.EventHandler(this.tsZeroLevelSubTask_Click);
            // 
            // toolStripSeparator9
            // 
            this.toolStripSeparator9.Name = "toolStripSeparator9";
            this.toolStripSeparator9.Size = new System.Drawing.Size(6, 27);
            // 
            // btnGrdTaskCollapseAll
            // 
            this.btnGrdTaskCollapseAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnGrdTaskCollapseAll.Image = global::GaldaLor.eSOW.Properties.Resources.icon_minus;
            this.btnGrdTaskCollapseAll.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnGrdTaskCollapseAll.Name = "btnGrdTaskCollapseAll";
            this.btnGrdTaskCollapseAll.Size = new System.Drawing.Size(23, 24);
            this.btnGrdTaskCollapseAll.ToolTipText = "Collapse All";
            this.btnGrdTaskCollapseAll.Click += new System.EventHandler(this.btnGrdTaskCollapseAll_Click);
            // 
            // btnGrdTaskExpandAll
            // 
            this.btnGrdTaskExpandAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnGrdTaskExpandAll.Image = global::GaldaLor.eSOW.Properties.Resources.icon_plus;
            this.btnGrdTaskExpandAll.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnGrdTaskExpandAll.Name = "btnGrdTaskExpandAll";
            this.btnGrdTaskExpandAll.Size = new System.Drawing.Size(23, 24);
            this.btnGrdTaskExpandAll.ToolTipText = "Expand All";
            this.btnGrdTaskExpandAll.Click += new System.EventHandler(this.btnGrdTaskExpandAll_Click);
            // 
            // toolStripSeparator13
            // 
            this.toolStripSeparator13.Name = "toolStripSeparator13";
            this.toolStripSeparator13.Size = new System.Drawing.Size(6, 27);
            // 
            // toolBtnReset
            // 
            this.toolBtnReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolBtnReset.Image = ((System.Drawing.Image)(resources.GetObject("toolBtnReset.Image")));
            this.toolBtnReset.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolBtnReset.Name = "toolBtnReset";
            this.toolBtnReset.Size = new System.Drawing.Size(39, 24);
            this.toolBtnReset.Text = "Reset";
            this.toolBtnReset.Click += new System.EventHandler(this.toolBtnReset_Click);
            // 
            // panRightBody
            // 
            this.panRightBody.AutoScroll = true;
            this.panRightBody.AutoSize = true;
            this.panRightBody.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.panRightBody.Controls.Add(this.tblSubTaskInfo);
            this.panRightBody.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panRightBody.Location = new System.Drawing.Point(0, 27);
            this.panRightBody.Name = "panRightBody";
            this.panRightBody.Size = new System.Drawing.Size(290, 591);
            this.panRightBody.TabIndex = 3;
            // 
            // tblSubTaskInfo
            // 
            this.tblSubTaskInfo.AutoScroll = true;
            this.tblSubTaskInfo.AutoSize = true;
            this.tblSubTaskInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tblSubTaskInfo.ColumnCount = 1;
            this.tblSubTaskInfo.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tblSubTaskInfo.Controls.Add(this.tableLayoutPanel3, 0, 3);
            this.tblSubTaskInfo.Controls.Add(this.tableLayoutPanel8, 0, 2);
            this.tblSubTaskInfo.Controls.Add(this.chkSaveInLib, 0, 13);
            this.tblSubTaskInfo.Controls.Add(this.pnlDelAndCat, 0, 8);
            this.tblSubTaskInfo.Controls.Add(this.rtfLongDesc, 0, 12);
            this.tblSubTaskInfo.Controls.Add(this.rtfShortDesc, 0, 10);
            this.tblSubTaskInfo.Controls.Add(this.lblLongDesc, 0, 11);
            this.tblSubTaskInfo.Controls.Add(this.cmbResourceType, 0, 6);
            this.tblSubTaskInfo.Controls.Add(this.tblBuAndPractice, 0, 7);
            this.tblSubTaskInfo.Controls.Add(this.tableLayoutPanel7, 0, 14);
            this.tblSubTaskInfo.Controls.Add(this.label1, 0, 0);
            this.tblSubTaskInfo.Controls.Add(this.txtName, 0, 1);
            this.tblSubTaskInfo.Controls.Add(this.lblResourceType, 0, 5);
            this.tblSubTaskInfo.Controls.Add(this.lblShortDesc, 0, 9);
            this.tblSubTaskInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblSubTaskInfo.Location = new System.Drawing.Point(0, 0);
            this.tblSubTaskInfo.Margin = new System.Windows.Forms.Padding(0);
            this.tblSubTaskInfo.Name = "tblSubTaskInfo";
            this.tblSubTaskInfo.Padding = new System.Windows.Forms.Padding(0, 0, 13, 0);
            this.tblSubTaskInfo.RowCount = 15;
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F));
            this.tblSubTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 73F));
            this.tblSubTaskInfo.Size = new System.Drawing.Size(290, 591);
            this.tblSubTaskInfo.TabIndex = 5;
            this.tblSubTaskInfo.Visible = false;
            // 
            // tableLayoutPanel3
            // 
            this.tableLayoutPanel3.ColumnCount = 5;
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tableLayoutPanel3.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.tableLayoutPanel3.Controls.Add(this.lblConstantHours, 0, 0);
            this.tableLayoutPanel3.Controls.Add(this.txtConstantHours, 0, 1);
            this.tableLayoutPanel3.Controls.Add(this.lblTotalHours, 4, 0);
            this.tableLayoutPanel3.Controls.Add(this.txtTotalHours, 4, 1);
            this.tableLayoutPanel3.Controls.Add(this.lblMultiplier, 2, 0);
            this.tableLayoutPanel3.Controls.Add(this.txtMultiplier, 2, 1);
            this.tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel3.Location = new System.Drawing.Point(0, 80);
            this.tableLayoutPanel3.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel3.Name = "tableLayoutPanel3";
            this.tableLayoutPanel3.RowCount = 2;
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tableLayoutPanel3.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.tableLayoutPanel3.Size = new System.Drawing.Size(277, 40);
            this.tableLayoutPanel3.TabIndex = 8;
            // 
            // lblConstantHours
            // 
            this.lblConstantHours.AutoSize = true;
            this.lblConstantHours.Location = new System.Drawing.Point(3, 0);
            this.lblConstantHours.Name = "lblConstantHours";
            this.lblConstantHours.Size = new System.Drawing.Size(65, 13);
            this.lblConstantHours.TabIndex = 93;
            this.lblConstantHours.Text = "LOE (Hours)";
            // 
            // txtConstantHours
            // 
            this.txtConstantHours.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtConstantHours.Location = new System.Drawing.Point(3, 18);
            this.txtConstantHours.Name = "txtConstantHours";
            this.txtConstantHours.Size = new System.Drawing.Size(77, 20);
            this.txtConstantHours.TabIndex = 8;
            this.txtConstantHours.Tag = "required";
            this.txtConstantHours.Text = "0.4";
            this.txtConstantHours.TextChanged += new System.EventHandler(this.txtConstantHours_TextChanged);
            this.txtConstantHours.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtConstantHours_KeyPress);
            this.txtConstantHours.Validating += new System.ComponentModel.CancelEventHandler(this.txtConstantHours_Validating);
            this.txtConstantHours.Validated += new System.EventHandler(this.txtConstantHours_Validated);
            // 
            // lblTotalHours
            // 
            this.lblTotalHours.AutoSize = true;
            this.lblTotalHours.Location = new System.Drawing.Point(195, 0);
            this.lblTotalHours.Name = "lblTotalHours";
            this.lblTotalHours.Size = new System.Drawing.Size(62, 13);
            this.lblTotalHours.TabIndex = 111;
            this.lblTotalHours.Text = "Total Hours";
            // 
            // txtTotalHours
            // 
            this.txtTotalHours.Dock = System.Windows.Forms.DockStyle.Top;
            this.txtTotalHours.Location = new System.Drawing.Point(195, 18);
            this.txtTotalHours.Name = "txtTotalHours";
            this.txtTotalHours.ReadOnly = true;
            this.txtTotalHours.Size = new System.Drawing.Size(79, 20);
            this.txtTotalHours.TabIndex = 10;
            this.txtTotalHours.Text = "0.8";
            // 
            // lblMultiplier
            // 
            this.lblMultiplier.AutoSize = true;
            this.lblMultiplier.Location = new System.Drawing.Point(99, 0);
            this.lblMultiplier.Name = "lblMultiplier";
            this.lblMultiplier.Size = new System.Drawing.Size(48, 13);
            this.lblMultiplier.TabIndex = 108;
            this.lblMultiplier.Text = "Multiplier";
            // 
            // txtMultiplier
            // 
            this.txtMultiplier.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtMultiplier.Location = new System.Drawing.Point(99, 18);
            this.txtMultiplier.Name = "txtMultiplier";
            this.txtMultiplier.Size = new System.Drawing.Size(77, 20);
            this.txtMultiplier.TabIndex = 9;
            this.txtMultiplier.Tag = "";
            this.txtMultiplier.Text = "2";
            this.txtMultiplier.TextChanged += new System.EventHandler(this.txtMultiplier_TextChanged);
            this.txtMultiplier.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtMultiplier_KeyPress);
            // 
            // tableLayoutPanel8
            // 
            this.tableLayoutPanel8.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tableLayoutPanel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tableLayoutPanel8.ColumnCount = 3;
            this.tableLayoutPanel8.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.tableLayoutPanel8.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tableLayoutPanel8.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65F));
            this.tableLayoutPanel8.Controls.Add(this.txtUom, 0, 1);
            this.tableLayoutPanel8.Controls.Add(this.txtVariables, 2, 1);
            this.tableLayoutPanel8.Controls.Add(this.lblVariables, 2, 0);
            this.tableLayoutPanel8.Controls.Add(this.label3, 0, 0);
            this.tableLayoutPanel8.Location = new System.Drawing.Point(0, 40);
            this.tableLayoutPanel8.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel8.Name = "tableLayoutPanel8";
            this.tableLayoutPanel8.RowCount = 2;
            this.tableLayoutPanel8.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tableLayoutPanel8.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.tableLayoutPanel8.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel8.Size = new System.Drawing.Size(277, 40);
            this.tableLayoutPanel8.TabIndex = 6;
            // 
            // txtUom
            // 
            this.txtUom.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtUom.Location = new System.Drawing.Point(3, 18);
            this.txtUom.Name = "txtUom";
            this.txtUom.Size = new System.Drawing.Size(77, 20);
            this.txtUom.TabIndex = 6;
            this.txtUom.Tag = "";
            this.txtUom.Text = "Per Sales Order";
            this.txtUom.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtUom_KeyPress);
            // 
            // txtVariables
            // 
            this.txtVariables.AcceptsReturn = true;
            this.txtVariables.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtVariables.Location = new System.Drawing.Point(99, 18);
            this.txtVariables.Margin = new System.Windows.Forms.Padding(3, 3, 17, 3);
            this.txtVariables.Name = "txtVariables";
            this.txtVariables.Size = new System.Drawing.Size(161, 20);
            this.txtVariables.TabIndex = 7;
            this.txtVariables.Tag = "";
            this.txtVariables.Text = "EA";
            this.txtVariables.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtVariables_KeyPress);
            // 
            // lblVariables
            // 
            this.lblVariables.Location = new System.Drawing.Point(99, 0);
            this.lblVariables.Name = "lblVariables";
            this.lblVariables.Size = new System.Drawing.Size(73, 13);
            this.lblVariables.TabIndex = 95;
            this.lblVariables.Text = "LOE variables";
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(3, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(32, 13);
            this.label3.TabIndex = 93;
            this.label3.Text = "UOM";
            // 
            // chkSaveInLib
            // 
            this.chkSaveInLib.AutoSize = true;
            this.chkSaveInLib.Location = new System.Drawing.Point(3, 430);
            this.chkSaveInLib.Name = "chkSaveInLib";
            this.chkSaveInLib.Size = new System.Drawing.Size(122, 17);
            this.chkSaveInLib.TabIndex = 18;
            this.chkSaveInLib.Text = "Save In User Library";
            this.chkSaveInLib.UseVisualStyleBackColor = true;
            // 
            // pnlDelAndCat
            // 
            this.pnlDelAndCat.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pnlDelAndCat.ColumnCount = 1;
            this.pnlDelAndCat.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.pnlDelAndCat.Controls.Add(this.lblCategory, 0, 0);
            this.pnlDelAndCat.Controls.Add(this.pnlDelInfo, 0, 3);
            this.pnlDelAndCat.Controls.Add(this.cmbCategory, 0, 1);
            this.pnlDelAndCat.Controls.Add(this.lblDeliverable, 0, 2);
            this.pnlDelAndCat.Location = new System.Drawing.Point(0, 175);
            this.pnlDelAndCat.Margin = new System.Windows.Forms.Padding(0);
            this.pnlDelAndCat.Name = "pnlDelAndCat";
            this.pnlDelAndCat.RowCount = 4;
            this.pnlDelAndCat.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.pnlDelAndCat.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.pnlDelAndCat.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16F));
            this.pnlDelAndCat.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24F));
            this.pnlDelAndCat.Size = new System.Drawing.Size(277, 85);
            this.pnlDelAndCat.TabIndex = 14;
            // 
            // lblCategory
            // 
            this.lblCategory.AutoSize = true;
            this.lblCategory.Location = new System.Drawing.Point(3, 0);
            this.lblCategory.Name = "lblCategory";
            this.lblCategory.Size = new System.Drawing.Size(49, 13);
            this.lblCategory.TabIndex = 0;
            this.lblCategory.Text = "Category";
            // 
            // pnlDelInfo
            // 
            this.pnlDelInfo.Controls.Add(this.pnlDelcmb);
            this.pnlDelInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlDelInfo.Location = new System.Drawing.Point(0, 56);
            this.pnlDelInfo.Margin = new System.Windows.Forms.Padding(0);
            this.pnlDelInfo.Name = "pnlDelInfo";
            this.pnlDelInfo.Size = new System.Drawing.Size(277, 29);
            this.pnlDelInfo.TabIndex = 15;
            // 
            // pnlDelcmb
            // 
            this.pnlDelcmb.Controls.Add(this.cmbAdhocDel);
            this.pnlDelcmb.Controls.Add(this.cmbWBSDel);
            this.pnlDelcmb.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlDelcmb.Location = new System.Drawing.Point(0, 0);
            this.pnlDelcmb.Name = "pnlDelcmb";
            this.pnlDelcmb.Padding = new System.Windows.Forms.Padding(3);
            this.pnlDelcmb.Size = new System.Drawing.Size(277, 29);
            this.pnlDelcmb.TabIndex = 1;
            // 
            // cmbAdhocDel
            // 
            this.cmbAdhocDel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cmbAdhocDel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbAdhocDel.FormattingEnabled = true;
            this.cmbAdhocDel.Location = new System.Drawing.Point(3, 3);
            this.cmbAdhocDel.Name = "cmbAdhocDel";
            this.cmbAdhocDel.Size = new System.Drawing.Size(271, 21);
            this.cmbAdhocDel.TabIndex = 15;
            this.cmbAdhocDel.SelectedIndexChanged += new System.EventHandler(this.cmbAdhocDel_SelectedIndexChanged);
            // 
            // cmbWBSDel
            // 
            this.cmbWBSDel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cmbWBSDel.FormattingEnabled = true;
            this.cmbWBSDel.Location = new System.Drawing.Point(3, 3);
            this.cmbWBSDel.Margin = new System.Windows.Forms.Padding(0);
            this.cmbWBSDel.Name = "cmbWBSDel";
            this.cmbWBSDel.Size = new System.Drawing.Size(271, 21);
            this.cmbWBSDel.TabIndex = 14;
            // 
            // cmbCategory
            // 
            this.cmbCategory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbCategory.FormattingEnabled = true;
            this.cmbCategory.Location = new System.Drawing.Point(3, 18);
            this.cmbCategory.Name = "cmbCategory";
            this.cmbCategory.Size = new System.Drawing.Size(271, 21);
            this.cmbCategory.TabIndex = 14;
            // 
            // lblDeliverable
            // 
            this.lblDeliverable.AutoSize = true;
            this.lblDeliverable.Location = new System.Drawing.Point(3, 40);
            this.lblDeliverable.Name = "lblDeliverable";
            this.lblDeliverable.Size = new System.Drawing.Size(60, 13);
            this.lblDeliverable.TabIndex = 0;
            this.lblDeliverable.Text = "Deliverable";
            this.lblDeliverable.Click += new System.EventHandler(this.lblDeliverable_Click);
            // 
            // rtfLongDesc
            // 
            this.rtfLongDesc.BodyHtml = null;
            this.rtfLongDesc.BodyText = null;
            this.rtfLongDesc.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtfLongDesc.DocumentText = resources.GetString("rtfLongDesc.DocumentText");
            this.rtfLongDesc.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.rtfLongDesc.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.rtfLongDesc.FontSize = FontSize.Three;
            this.rtfLongDesc.Location = new System.Drawing.Point(3, 360);
            this.rtfLongDesc.Name = "rtfLongDesc";
            this.rtfLongDesc.ShowToolStrip = true;
            this.rtfLongDesc.Size = new System.Drawing.Size(271, 64);
            this.rtfLongDesc.TabIndex = 17;
            this.rtfLongDesc.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.rtfLongDesc_KeyPress);
            // 
            // rtfShortDesc
            // 
            this.rtfShortDesc.BodyHtml = null;
            this.rtfShortDesc.BodyText = null;
            this.rtfShortDesc.Dock = System.Windows.Forms.DockStyle.Fill;
            this.rtfShortDesc.DocumentText = resources.GetString("rtfShortDesc.DocumentText");
            this.rtfShortDesc.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.rtfShortDesc.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.rtfShortDesc.FontSize = FontSize.Three;
            this.rtfShortDesc.Location = new System.Drawing.Point(3, 276);
            this.rtfShortDesc.Name = "rtfShortDesc";
            this.rtfShortDesc.ShowToolStrip = true;
            this.rtfShortDesc.Size = new System.Drawing.Size(271, 64);
            this.rtfShortDesc.TabIndex = 16;
            this.rtfShortDesc.Tag = "required";
            this.rtfShortDesc.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.rtfShortDesc_KeyPress);
            this.rtfShortDesc.Validating += new System.ComponentModel.CancelEventHandler(this.rtfShortDesc_Validating);
            this.rtfShortDesc.Validated += new System.EventHandler(this.rtfShortDesc_Validated);
            // 
            // lblLongDesc
            // 
            this.lblLongDesc.AutoSize = true;
            this.lblLongDesc.Location = new System.Drawing.Point(3, 343);
            this.lblLongDesc.Name = "lblLongDesc";
            this.lblLongDesc.Size = new System.Drawing.Size(85, 13);
            this.lblLongDesc.TabIndex = 96;
            this.lblLongDesc.Text = "Long description";
            // 
            // cmbResourceType
            // 
            this.cmbResourceType.Dock = System.Windows.Forms.DockStyle.Fill;
            this.cmbResourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbResourceType.FormattingEnabled = true;
            this.cmbResourceType.Location = new System.Drawing.Point(3, 138);
            this.cmbResourceType.Name = "cmbResourceType";
            this.cmbResourceType.Size = new System.Drawing.Size(271, 21);
            this.cmbResourceType.TabIndex = 11;
            this.cmbResourceType.Tag = "required";
            this.cmbResourceType.Validating += new System.ComponentModel.CancelEventHandler(this.cmbResourceType_Validating);
            this.cmbResourceType.Validated += new System.EventHandler(this.cmbResourceType_Validated);
            // 
            // tblBuAndPractice
            // 
            this.tblBuAndPractice.ColumnCount = 3;
            this.tblBuAndPractice.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30F));
            this.tblBuAndPractice.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5F));
            this.tblBuAndPractice.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65F));
            this.tblBuAndPractice.Controls.Add(this.lblBu, 0, 0);
            this.tblBuAndPractice.Controls.Add(this.txtBu, 0, 1);
            this.tblBuAndPractice.Controls.Add(this.lblPractice, 2, 0);
            this.tblBuAndPractice.Controls.Add(this.txtPractice, 2, 1);
            this.tblBuAndPractice.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblBuAndPractice.Location = new System.Drawing.Point(0, 135);
            this.tblBuAndPractice.Margin = new System.Windows.Forms.Padding(0);
            this.tblBuAndPractice.Name = "tblBuAndPractice";
            this.tblBuAndPractice.RowCount = 2;
            this.tblBuAndPractice.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblBuAndPractice.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.tblBuAndPractice.Size = new System.Drawing.Size(277, 40);
            this.tblBuAndPractice.TabIndex = 12;
            this.tblBuAndPractice.Visible = false;
            // 
            // lblBu
            // 
            this.lblBu.AutoSize = true;
            this.lblBu.Location = new System.Drawing.Point(3, 0);
            this.lblBu.Name = "lblBu";
            this.lblBu.Size = new System.Drawing.Size(22, 13);
            this.lblBu.TabIndex = 104;
            this.lblBu.Text = "BU";
            // 
            // txtBu
            // 
            this.txtBu.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtBu.Location = new System.Drawing.Point(3, 18);
            this.txtBu.Name = "txtBu";
            this.txtBu.Size = new System.Drawing.Size(77, 20);
            this.txtBu.TabIndex = 12;
            this.txtBu.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtBu_KeyPress);
            // 
            // lblPractice
            // 
            this.lblPractice.AutoSize = true;
            this.lblPractice.Location = new System.Drawing.Point(99, 0);
            this.lblPractice.Name = "lblPractice";
            this.lblPractice.Size = new System.Drawing.Size(46, 13);
            this.lblPractice.TabIndex = 107;
            this.lblPractice.Text = "Practice";
            // 
            // txtPractice
            // 
            this.txtPractice.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtPractice.Location = new System.Drawing.Point(99, 18);
            this.txtPractice.Name = "txtPractice";
            this.txtPractice.Size = new System.Drawing.Size(175, 20);
            this.txtPractice.TabIndex = 13;
            this.txtPractice.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtPractice_KeyPress);
            // 
            // tableLayoutPanel7
            // 
            this.tableLayoutPanel7.ColumnCount = 3;
            this.tableLayoutPanel7.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.35294F));
            this.tableLayoutPanel7.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.35294F));
            this.tableLayoutPanel7.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.29412F));
            this.tableLayoutPanel7.Controls.Add(this.btnSave, 0, 0);
            this.tableLayoutPanel7.Controls.Add(this.btnRemove, 1, 0);
            this.tableLayoutPanel7.Controls.Add(this.btnAdHocLibDelete, 2, 0);
            this.tableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel7.Location = new System.Drawing.Point(0, 453);
            this.tableLayoutPanel7.Margin = new System.Windows.Forms.Padding(0);
            this.tableLayoutPanel7.Name = "tableLayoutPanel7";
            this.tableLayoutPanel7.RowCount = 1;
            this.tableLayoutPanel7.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel7.Size = new System.Drawing.Size(277, 138);
            this.tableLayoutPanel7.TabIndex = 104;
            // 
            // btnSave
            // 
            this.btnSave.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnSave.Location = new System.Drawing.Point(3, 3);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(83, 23);
            this.btnSave.TabIndex = 19;
            this.btnSave.Text = "Save";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // btnRemove
            // 
            this.btnRemove.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnRemove.Enabled = false;
            this.btnRemove.Location = new System.Drawing.Point(92, 3);
            this.btnRemove.Name = "btnRemove";
            this.btnRemove.Size = new System.Drawing.Size(83, 23);
            this.btnRemove.TabIndex = 20;
            this.btnRemove.Text = "Remove";
            this.btnRemove.UseVisualStyleBackColor = true;
            this.btnRemove.Click += new System.EventHandler(this.toolRemove_Click);
            // 
            // btnAdHocLibDelete
            // 
            this.btnAdHocLibDelete.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnAdHocLibDelete.Enabled = false;
            this.btnAdHocLibDelete.Location = new System.Drawing.Point(181, 3);
            this.btnAdHocLibDelete.Name = "btnAdHocLibDelete";
            this.btnAdHocLibDelete.Size = new System.Drawing.Size(93, 23);
            this.btnAdHocLibDelete.TabIndex = 21;
            this.btnAdHocLibDelete.Text = "Delete from Lib";
            this.btnAdHocLibDelete.UseCompatibleTextRendering = true;
            this.btnAdHocLibDelete.UseVisualStyleBackColor = true;
            this.btnAdHocLibDelete.Click += new System.EventHandler(this.btnAdHocLibDelete_Click);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(3, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(35, 15);
            this.label1.TabIndex = 93;
            this.label1.Text = "N&ame";
            this.label1.Click += new System.EventHandler(this.label1_Click);
            // 
            // txtName
            // 
            this.txtName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtName.Location = new System.Drawing.Point(3, 18);
            this.txtName.Name = "txtName";
            this.txtName.Size = new System.Drawing.Size(271, 20);
            this.txtName.TabIndex = 5;
            this.txtName.Tag = "required";
            this.txtName.Text = "Review Requirements with Customer";
            this.txtName.Validating += new System.ComponentModel.CancelEventHandler(this.txtName_Validating);
            this.txtName.Validated += new System.EventHandler(this.txtName_Validated);
            // 
            // lblResourceType
            // 
            this.lblResourceType.AutoSize = true;
            this.lblResourceType.Location = new System.Drawing.Point(3, 120);
            this.lblResourceType.Name = "lblResourceType";
            this.lblResourceType.Size = new System.Drawing.Size(80, 13);
            this.lblResourceType.TabIndex = 102;
            this.lblResourceType.Text = "Resource Type";
            // 
            // lblShortDesc
            // 
            this.lblShortDesc.AutoSize = true;
            this.lblShortDesc.Location = new System.Drawing.Point(3, 260);
            this.lblShortDesc.Name = "lblShortDesc";
            this.lblShortDesc.Size = new System.Drawing.Size(86, 13);
            this.lblShortDesc.TabIndex = 89;
            this.lblShortDesc.Text = "Short description";
            // 
            // panEditableArea
            // 
            this.panEditableArea.Controls.Add(this.txtID);
            this.panEditableArea.Controls.Add(this.toolStrip2);
            this.panEditableArea.Controls.Add(this.toolStrip1);
            this.panEditableArea.Dock = System.Windows.Forms.DockStyle.Top;
            this.panEditableArea.Location = new System.Drawing.Point(0, 0);
            this.panEditableArea.Name = "panEditableArea";
            this.panEditableArea.Padding = new System.Windows.Forms.Padding(0, 0, 3, 0);
            this.panEditableArea.Size = new System.Drawing.Size(290, 27);
            this.panEditableArea.TabIndex = 2;
            // 
            // txtID
            // 
            this.txtID.Location = new System.Drawing.Point(216, 3);
            this.txtID.Name = "txtID";
            this.txtID.Size = new System.Drawing.Size(56, 20);
            this.txtID.TabIndex = 10;
            this.txtID.Visible = false;
            // 
            // toolStrip2
            // 
            this.toolStrip2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsTaskCaption});
            this.toolStrip2.Location = new System.Drawing.Point(0, 0);
            this.toolStrip2.Name = "toolStrip2";
            this.toolStrip2.Size = new System.Drawing.Size(287, 27);
            this.toolStrip2.TabIndex = 4;
            this.toolStrip2.Text = "toolStrip4";
            // 
            // tsTaskCaption
            // 
            this.tsTaskCaption.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.tsTaskCaption.Name = "tsTaskCaption";
            this.tsTaskCaption.Size = new System.Drawing.Size(75, 24);
            this.tsTaskCaption.Text = "Sub Task";
            // 
            // toolStrip1
            // 
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripSeparator4,
            this.toolStripSeparator5,
            this.toolStripDropDownButton1,
            this.toolStripButton5});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.Size = new System.Drawing.Size(287, 27);
            this.toolStrip1.TabIndex = 3;
            this.toolStrip1.Text = "toolStrip4";
            // 
            // toolStripSeparator4
            // 
            this.toolStripSeparator4.Name = "toolStripSeparator4";
            this.toolStripSeparator4.Size = new System.Drawing.Size(6, 27);
            // 
            // toolStripSeparator5
            // 
            this.toolStripSeparator5.Name = "toolStripSeparator5";
            this.toolStripSeparator5.Size = new System.Drawing.Size(6, 27);
            // 
            // toolStripDropDownButton1
            // 
            this.toolStripDropDownButton1.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItem1,
            this.toolStripMenuItem2});
            this.toolStripDropDownButton1.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Plus;
            this.toolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripDropDownButton1.Name = "toolStripDropDownButton1";
            this.toolStripDropDownButton1.Size = new System.Drawing.Size(85, 24);
            this.toolStripDropDownButton1.Text = "Add New";
            // 
            // toolStripMenuItem1
            // 
            this.toolStripMenuItem1.Name = "toolStripMenuItem1";
            this.toolStripMenuItem1.Size = new System.Drawing.Size(170, 22);
            this.toolStripMenuItem1.Text = "Adhoc Sub Task";
            // 
            // toolStripMenuItem2
            // 
            this.toolStripMenuItem2.Name = "toolStripMenuItem2";
            this.toolStripMenuItem2.Size = new System.Drawing.Size(170, 22);
            this.toolStripMenuItem2.Text = "Adhoc Deliverable";
            // 
            // toolStripButton5
            // 
            this.toolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButton5.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButton5.Image")));
            this.toolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButton5.Name = "toolStripButton5";
            this.toolStripButton5.Size = new System.Drawing.Size(23, 24);
            this.toolStripButton5.Text = "toolStripButton3";
            // 
            // tabDeliverables
            // 
            this.tabDeliverables.Controls.Add(this.spDeliverables);
            this.tabDeliverables.Location = new System.Drawing.Point(4, 22);
            this.tabDeliverables.Name = "tabDeliverables";
            this.tabDeliverables.Padding = new System.Windows.Forms.Padding(3);
            this.tabDeliverables.Size = new System.Drawing.Size(985, 624);
            this.tabDeliverables.TabIndex = 1;
            this.tabDeliverables.Text = "Deliverables";
            this.tabDeliverables.UseVisualStyleBackColor = true;
            // 
            // spDeliverables
            // 
            this.spDeliverables.Dock = System.Windows.Forms.DockStyle.Fill;
            this.spDeliverables.Location = new System.Drawing.Point(3, 3);
            this.spDeliverables.Name = "spDeliverables";
            this.spDeliverables.Panel1.Controls.Add(this.panDelLeftTV);
            this.spDeliverables.Panel1.Controls.Add(this.panDelLeftTS);
            this.spDeliverables.Panel2.Controls.Add(this.spDelRight);
            this.spDeliverables.Size = new System.Drawing.Size(979, 618);
            this.spDeliverables.SplitterDistance = 279;
            this.spDeliverables.TabIndex = 0;
            // 
            // panDelLeftTV
            // 
            this.panDelLeftTV.Controls.Add(this.tblTaskInfo);
            this.panDelLeftTV.Controls.Add(this.treeViewDeliverables);
            this.panDelLeftTV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panDelLeftTV.Location = new System.Drawing.Point(0, 31);
            this.panDelLeftTV.Name = "panDelLeftTV";
            this.panDelLeftTV.Size = new System.Drawing.Size(279, 587);
            this.panDelLeftTV.TabIndex = 1;
            // 
            // tblTaskInfo
            // 
            this.tblTaskInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tblTaskInfo.ColumnCount = 1;
            this.tblTaskInfo.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tblTaskInfo.Controls.Add(this.label9, 0, 0);
            this.tblTaskInfo.Controls.Add(this.txtWbsTaskName, 0, 1);
            this.tblTaskInfo.Controls.Add(this.label10, 0, 2);
            this.tblTaskInfo.Controls.Add(this.tableLayoutPanel12, 0, 4);
            this.tblTaskInfo.Controls.Add(this.txtTaskDescription, 0, 3);
            this.tblTaskInfo.Location = new System.Drawing.Point(26, 85);
            this.tblTaskInfo.Name = "tblTaskInfo";
            this.tblTaskInfo.RowCount = 6;
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25F));
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 84F));
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 96F));
            this.tblTaskInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10F));
            this.tblTaskInfo.Size = new System.Drawing.Size(253, 176);
            this.tblTaskInfo.TabIndex = 126;
            this.tblTaskInfo.Visible = false;
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(3, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(35, 13);
            this.label9.TabIndex = 125;
            this.label9.Text = "Name";
            // 
            // txtWbsTaskName
            // 
            this.txtWbsTaskName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtWbsTaskName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtWbsTaskName.Location = new System.Drawing.Point(3, 18);
            this.txtWbsTaskName.Name = "txtWbsTaskName";
            this.txtWbsTaskName.Size = new System.Drawing.Size(247, 20);
            this.txtWbsTaskName.TabIndex = 126;
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.Location = new System.Drawing.Point(3, 40);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(60, 13);
            this.label10.TabIndex = 127;
            this.label10.Text = "Description";
            // 
            // tableLayoutPanel12
            // 
            this.tableLayoutPanel12.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tableLayoutPanel12.ColumnCount = 2;
            this.tableLayoutPanel12.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel12.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel12.Controls.Add(this.button4, 0, 0);
            this.tableLayoutPanel12.Controls.Add(this.btnWbsTaskSave, 0, 0);
            this.tableLayoutPanel12.Location = new System.Drawing.Point(3, 142);
            this.tableLayoutPanel12.Name = "tableLayoutPanel12";
            this.tableLayoutPanel12.RowCount = 1;
            this.tableLayoutPanel12.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel12.Size = new System.Drawing.Size(247, 33);
            this.tableLayoutPanel12.TabIndex = 129;
            // 
            // button4
            // 
            this.button4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.button4.Location = new System.Drawing.Point(126, 3);
            this.button4.Name = "button4";
            this.button4.Size = new System.Drawing.Size(118, 27);
            this.button4.TabIndex = 8;
            this.button4.Text = "Cancel";
            this.button4.UseVisualStyleBackColor = true;
            // 
            // btnWbsTaskSave
            // 
            this.btnWbsTaskSave.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnWbsTaskSave.Location = new System.Drawing.Point(3, 3);
            this.btnWbsTaskSave.Name = "btnWbsTaskSave";
            this.btnWbsTaskSave.Size = new System.Drawing.Size(117, 27);
            this.btnWbsTaskSave.TabIndex = 7;
            this.btnWbsTaskSave.Text = "Save";
            this.btnWbsTaskSave.UseVisualStyleBackColor = true;
            this.btnWbsTaskSave.Click += new System.EventHandler(this.btnTaskSave_Click);
            // 
            // txtTaskDescription
            // 
            this.txtTaskDescription.BodyHtml = null;
            this.txtTaskDescription.BodyText = null;
            this.txtTaskDescription.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtTaskDescription.DocumentText = resources.GetString("txtTaskDescription.DocumentText");
            this.txtTaskDescription.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.txtTaskDescription.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.txtTaskDescription.FontSize = FontSize.Three;
            this.txtTaskDescription.Location = new System.Drawing.Point(3, 58);
            this.txtTaskDescription.Name = "txtTaskDescription";
            this.txtTaskDescription.ShowToolStrip = false;
            this.txtTaskDescription.Size = new System.Drawing.Size(247, 78);
            this.txtTaskDescription.TabIndex = 128;
            // 
            // treeViewDeliverables
            // 
            this.treeViewDeliverables.AccelerateScrolling = Syncfusion.Windows.Forms.AccelerateScrollingBehavior.Immediate;
            treeNodeAdvStyleInfo2.EnsureDefaultOptionedChild = true;
            treeNodeAdvStyleInfo2.InteractiveCheckBox = true;
            treeNodeAdvStyleInfo2.ShowCheckBox = true;
            this.treeViewDeliverables.BaseStylePairs.AddRange(new Syncfusion.Windows.Forms.Tools.StyleNamePair[] {
            new Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", treeNodeAdvStyleInfo2)});
            this.treeViewDeliverables.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeViewDeliverables.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treeViewDeliverables.HelpTextControl.Location = new System.Drawing.Point(0, 0);
            this.treeViewDeliverables.HelpTextControl.Name = "helpText";
            this.treeViewDeliverables.HelpTextControl.Size = new System.Drawing.Size(49, 15);
            this.treeViewDeliverables.HelpTextControl.TabIndex = 0;
            this.treeViewDeliverables.HelpTextControl.Text = "help text";
            this.treeViewDeliverables.InteractiveCheckBoxes = true;
            this.treeViewDeliverables.Location = new System.Drawing.Point(0, 0);
            this.treeViewDeliverables.Name = "treeViewDeliverables";
            this.treeViewDeliverables.ShowCheckBoxes = true;
            this.treeViewDeliverables.Size = new System.Drawing.Size(279, 587);
            this.treeViewDeliverables.TabIndex = 2;
            this.treeViewDeliverables.Text = "treeViewAdv1";
            this.treeViewDeliverables.ToolTipControl.BackColor = System.Drawing.SystemColors.Info;
            this.treeViewDeliverables.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treeViewDeliverables.ToolTipControl.Location = new System.Drawing.Point(0, 0);
            this.treeViewDeliverables.ToolTipControl.Name = "toolTip";
            this.treeViewDeliverables.ToolTipControl.Size = new System.Drawing.Size(41, 15);
            this.treeViewDeliverables.ToolTipControl.TabIndex = 1;
            this.treeViewDeliverables.ToolTipControl.Text = "toolTip";
            this.treeViewDeliverables.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.treeViewDeliverables_ItemDrag);
            this.treeViewDeliverables.AfterInteractiveChecks += new Syncfusion.Windows.Forms.Tools.TreeNodeAdvEventHandler(this.treeViewDeliverables_AfterInteractiveChecks);
            this.treeViewDeliverables.DragEnter += new System.Windows.Forms.DragEventHandler(this.treeViewDeliverables_DragEnter);
            // 
            // panDelLeftTS
            // 
            this.panDelLeftTS.Controls.Add(this.toolStrip5);
            this.panDelLeftTS.Dock = System.Windows.Forms.DockStyle.Top;
            this.panDelLeftTS.Location = new System.Drawing.Point(0, 0);
            this.panDelLeftTS.Name = "panDelLeftTS";
            this.panDelLeftTS.Size = new System.Drawing.Size(279, 31);
            this.panDelLeftTS.TabIndex = 0;
            // 
            // toolStrip5
            // 
            this.toolStrip5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip5.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.txtDeliverableSearch,
            this.btnDelSearch,
            this.toolStripSeparator6,
            this.imgCollapse,
            this.imgExpand});
            this.toolStrip5.Location = new System.Drawing.Point(0, 0);
            this.toolStrip5.Name = "toolStrip5";
            this.toolStrip5.Size = new System.Drawing.Size(279, 31);
            this.toolStrip5.TabIndex = 2;
            this.toolStrip5.Text = "toolStrip1";
            this.toolStrip5.Click += new System.EventHandler(this.txtSearch_Click);
            this.toolStrip5.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtSearch_KeyUp);
            // 
            // txtDeliverableSearch
            // 
            this.txtDeliverableSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtDeliverableSearch.Name = "txtDeliverableSearch";
            this.txtDeliverableSearch.Size = new System.Drawing.Size(120, 31);
            this.txtDeliverableSearch.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtDeliverableSearch_KeyDown);
            this.txtDeliverableSearch.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtDeliverableSearch_KeyPress);
            this.txtDeliverableSearch.KeyUp += new System.Windows.Forms.KeyEventHandler(this.txtDeliverableSearch_KeyUp_1);
            this.txtDeliverableSearch.Click += new System.EventHandler(this.txtDeliverableSearch_Click);
            // 
            // btnDelSearch
            // 
            this.btnDelSearch.Image = global::GaldaLor.eSOW.Properties.Resources.search_icon;
            this.btnDelSearch.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnDelSearch.Name = "btnDelSearch";
            this.btnDelSearch.Size = new System.Drawing.Size(50, 28);
            this.btnDelSearch.Text = "Find";
            this.btnDelSearch.Click += new System.EventHandler(this.btnDelSearch_Click);
            // 
            // toolStripSeparator6
            // 
            this.toolStripSeparator6.Name = "toolStripSeparator6";
            this.toolStripSeparator6.Size = new System.Drawing.Size(6, 31);
            // 
            // imgCollapse
            // 
            this.imgCollapse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.imgCollapse.Image = global::GaldaLor.eSOW.Properties.Resources.icon_minus;
            this.imgCollapse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.imgCollapse.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.imgCollapse.Name = "imgCollapse";
            this.imgCollapse.Size = new System.Drawing.Size(23, 28);
            this.imgCollapse.Text = "All ";
            this.imgCollapse.ToolTipText = "Collapse All ";
            this.imgCollapse.Click += new System.EventHandler(this.imgCollapse_Click);
            // 
            // imgExpand
            // 
            this.imgExpand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.imgExpand.Image = global::GaldaLor.eSOW.Properties.Resources.icon_plus;
            this.imgExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None;
            this.imgExpand.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.imgExpand.Name = "imgExpand";
            this.imgExpand.Size = new System.Drawing.Size(23, 28);
            this.imgExpand.Text = "All";
            this.imgExpand.ToolTipText = "Expand All";
            this.imgExpand.Click += new System.EventHandler(this.imgExpand_Click);
            // 
            // spDelRight
            // 
            this.spDelRight.Dock = System.Windows.Forms.DockStyle.Fill;
            this.spDelRight.Location = new System.Drawing.Point(0, 0);
            this.spDelRight.Name = "spDelRight";
            this.spDelRight.Panel1.Controls.Add(this.panDelMiddle);
            this.spDelRight.Panel1.Controls.Add(this.panDelGridTS);
            this.spDelRight.Panel2.Controls.Add(this.panDelRightBody);
            this.spDelRight.Panel2.Controls.Add(this.panDelRightTop);
            this.spDelRight.Size = new System.Drawing.Size(696, 618);
            this.spDelRight.SplitterDistance = 399;
            this.spDelRight.TabIndex = 0;
            // 
            // panDelMiddle
            // 
            this.panDelMiddle.Controls.Add(this.grdDeliverables);
            this.panDelMiddle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panDelMiddle.Location = new System.Drawing.Point(0, 31);
            this.panDelMiddle.Name = "panDelMiddle";
            this.panDelMiddle.Size = new System.Drawing.Size(399, 587);
            this.panDelMiddle.TabIndex = 3;
            // 
            // grdDeliverables
            // 
            this.grdDeliverables.AllowDrop = true;
            this.grdDeliverables.Appearance.TopLeftHeaderCell.FloodCell = true;
            this.grdDeliverables.BackColor = System.Drawing.SystemColors.Window;
            this.grdDeliverables.ChildGroupOptions.ShowAddNewRecordBeforeDetails = false;
            this.grdDeliverables.DataMember = "deliverable";
            this.grdDeliverables.DataSource = this.wbsProjectScope;
            this.grdDeliverables.Dock = System.Windows.Forms.DockStyle.Fill;
            this.grdDeliverables.Location = new System.Drawing.Point(0, 0);
            this.grdDeliverables.Name = "grdDeliverables";
            this.grdDeliverables.Size = new System.Drawing.Size(399, 587);
            this.grdDeliverables.TabIndex = 0;
            this.grdDeliverables.TableDescriptor.ChildGroupOptions.CaptionText = "{Category} [ {RecordCount} Deliverables ]";
            this.grdDeliverables.TableDescriptor.ChildGroupOptions.IsExpandedInitialValue = true;
            gridColumnDescriptor5.HeaderText = "Name";
            gridColumnDescriptor5.MappingName = "name";
            gridColumnDescriptor5.Name = "Name";
            gridColumnDescriptor5.ReadOnly = true;
            gridColumnDescriptor5.Width = 300;
            this.grdDeliverables.TableDescriptor.Columns.AddRange(new Syncfusion.Windows.Forms.Grid.Grouping.GridColumnDescriptor[] {
            gridColumnDescriptor5});
            this.grdDeliverables.TableDescriptor.ForceEmptyRelations = true;
            this.grdDeliverables.Text = "gridGroupingControl2";
            this.grdDeliverables.TopLevelGroupOptions.CaptionSummaryRow = "";
            this.grdDeliverables.TopLevelGroupOptions.CaptionText = "{RecordCount} Deliverables";
            this.grdDeliverables.TopLevelGroupOptions.RepaintCaptionWhenItemsChanged = false;
            this.grdDeliverables.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = false;
            this.grdDeliverables.VersionInfo = "6.102.0.34";
            this.grdDeliverables.TableControlCellClick += new Syncfusion.Windows.Forms.Grid.Grouping.GridTableControlCellClickEventHandler(this.grdDeliverables_TableControlCellClick);
            this.grdDeliverables.DragDrop += new System.Windows.Forms.DragEventHandler(this.grdDeliverables_DragDrop);
            this.grdDeliverables.DragEnter += new System.Windows.Forms.DragEventHandler(this.grdDeliverables_DragEnter);
            // 
            // panDelGridTS
            // 
            this.panDelGridTS.Controls.Add(this.toolStrip6);
            this.panDelGridTS.Dock = System.Windows.Forms.DockStyle.Top;
            this.panDelGridTS.Location = new System.Drawing.Point(0, 0);
            this.panDelGridTS.Name = "panDelGridTS";
            this.panDelGridTS.Size = new System.Drawing.Size(399, 31);
            this.panDelGridTS.TabIndex = 1;
            // 
            // toolStrip6
            // 
            this.toolStrip6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip6.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnDeliverableUp,
            this.btnDeliverableDown,
            this.toolStripSeparator7,
            this.btnRemoveDeliverable,
            this.toolStripSeparator8,
            this.toolStripDropDownButton3,
            this.toolStripSeparator12,
            this.btnGrdDelCollapseAll,
            this.btnGrdDelExpandAll,
            this.toolStripSeparator14,
            this.toolBtnDelReset});
            this.toolStrip6.Location = new System.Drawing.Point(0, 0);
            this.toolStrip6.Name = "toolStrip6";
            this.toolStrip6.Size = new System.Drawing.Size(399, 31);
            this.toolStrip6.TabIndex = 3;
            this.toolStrip6.Text = "toolStrip4";
            // 
            // btnDeliverableUp
            // 
            this.btnDeliverableUp.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Up;
            this.btnDeliverableUp.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnDeliverableUp.Name = "btnDeliverableUp";
            this.btnDeliverableUp.Size = new System.Drawing.Size(42, 28);
            this.btnDeliverableUp.Text = "&Up";
            this.btnDeliverableUp.Click += new System.EventHandler(this.btnDeliverableUp_Click);
            // 
            // btnDeliverableDown
            // 
            this.btnDeliverableDown.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Arrow_Down;
            this.btnDeliverableDown.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnDeliverableDown.Name = "btnDeliverableDown";
            this.btnDeliverableDown.Size = new System.Drawing.Size(58, 28);
            this.btnDeliverableDown.Text = "&Down";
            this.btnDeliverableDown.Click += new System.EventHandler(this.btnDeliverableDown_Click);
            // 
            // toolStripSeparator7
            // 
            this.toolStripSeparator7.Name = "toolStripSeparator7";
            this.toolStripSeparator7.Size = new System.Drawing.Size(6, 31);
            // 
            // btnRemoveDeliverable
            // 
            this.btnRemoveDeliverable.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnRemoveDeliverable.Name = "btnRemoveDeliverable";
            this.btnRemoveDeliverable.Size = new System.Drawing.Size(120, 28);
            this.btnRemoveDeliverable.Text = "&Remove From Scope";
            this.btnRemoveDeliverable.Click += new System.EventHandler(this.btnRemoveDeliverable_Click);
            // 
            // toolStripSeparator8
            // 
            this.toolStripSeparator8.Name = "toolStripSeparator8";
            this.toolStripSeparator8.Size = new System.Drawing.Size(6, 31);
            // 
            // toolStripDropDownButton3
            // 
            this.toolStripDropDownButton3.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnAddAdhocTask,
            this.btnAddAdHocDeliverable});
            this.toolStripDropDownButton3.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Plus;
            this.toolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripDropDownButton3.Name = "toolStripDropDownButton3";
            this.toolStripDropDownButton3.Size = new System.Drawing.Size(85, 28);
            this.toolStripDropDownButton3.Text = "&Add New";
            // 
            // btnAddAdhocTask
            // 
            this.btnAddAdhocTask.Name = "btnAddAdhocTask";
            this.btnAddAdhocTask.Size = new System.Drawing.Size(170, 22);
            this.btnAddAdhocTask.Text = "Adhoc Sub Task";
            this.btnAddAdhocTask.Click += new System.EventHandler(this.addAdhocSubTask_Click);
            // 
            // btnAddAdHocDeliverable
            // 
            this.btnAddAdHocDeliverable.Name = "btnAddAdHocDeliverable";
            this.btnAddAdHocDeliverable.Size = new System.Drawing.Size(170, 22);
            this.btnAddAdHocDeliverable.Text = "Adhoc Deliverable";
            this.btnAddAdHocDeliverable.Click += new System.EventHandler(this.addAdhocDeliverable_Click);
            // 
            // toolStripSeparator12
            // 
            this.toolStripSeparator12.Name = "toolStripSeparator12";
            this.toolStripSeparator12.Size = new System.Drawing.Size(6, 31);
            // 
            // btnGrdDelCollapseAll
            // 
            this.btnGrdDelCollapseAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnGrdDelCollapseAll.Image = global::GaldaLor.eSOW.Properties.Resources.icon_minus;
            this.btnGrdDelCollapseAll.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnGrdDelCollapseAll.Name = "btnGrdDelCollapseAll";
            this.btnGrdDelCollapseAll.Size = new System.Drawing.Size(23, 28);
            this.btnGrdDelCollapseAll.ToolTipText = "Collapse All";
            this.btnGrdDelCollapseAll.Click += new System.EventHandler(this.btnGrdDelCollapseAll_Click);
            // 
            // btnGrdDelExpandAll
            // 
            this.btnGrdDelExpandAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnGrdDelExpandAll.Image = global::GaldaLor.eSOW.Properties.Resources.icon_plus;
            this.btnGrdDelExpandAll.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.btnGrdDelExpandAll.Name = "btnGrdDelExpandAll";
            this.btnGrdDelExpandAll.Size = new System.Drawing.Size(23, 28);
            this.btnGrdDelExpandAll.ToolTipText = "Expand All";
            this.btnGrdDelExpandAll.Click += new System.EventHandler(this.btnGrdDelExpandAll_Click);
            // 
            // toolStripSeparator14
            // 
            this.toolStripSeparator14.Name = "toolStripSeparator14";
            this.toolStripSeparator14.Size = new System.Drawing.Size(6, 31);
            // 
            // toolBtnDelReset
            // 
            this.toolBtnDelReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.toolBtnDelReset.Image = ((System.Drawing.Image)(resources.GetObject("toolBtnDelReset.Image")));
            this.toolBtnDelReset.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolBtnDelReset.Name = "toolBtnDelReset";
            this.toolBtnDelReset.Size = new System.Drawing.Size(39, 19);
            this.toolBtnDelReset.Text = "Reset";
            this.toolBtnDelReset.Click += new System.EventHandler(this.toolBtnDelReset_Click);
            // 
            // panDelRightBody
            // 
            this.panDelRightBody.Controls.Add(this.tblDeliverableInfo);
            this.panDelRightBody.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panDelRightBody.Location = new System.Drawing.Point(0, 31);
            this.panDelRightBody.Name = "panDelRightBody";
            this.panDelRightBody.Size = new System.Drawing.Size(293, 587);
            this.panDelRightBody.TabIndex = 5;
            // 
            // tblDeliverableInfo
            // 
            this.tblDeliverableInfo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.tblDeliverableInfo.ColumnCount = 1;
            this.tblDeliverableInfo.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tblDeliverableInfo.Controls.Add(this.txtDeliverableID, 0, 8);
            this.tblDeliverableInfo.Controls.Add(this.tableLayoutPanel6, 0, 7);
            this.tblDeliverableInfo.Controls.Add(this.chkDelDoSaveinLib, 0, 6);
            this.tblDeliverableInfo.Controls.Add(this.label11, 0, 4);
            this.tblDeliverableInfo.Controls.Add(this.txtDeliverableName, 0, 2);
            this.tblDeliverableInfo.Controls.Add(this.label2, 0, 1);
            this.tblDeliverableInfo.Controls.Add(this.lblMessage, 0, 0);
            this.tblDeliverableInfo.Controls.Add(this.txtDeliDesc, 0, 5);
            this.tblDeliverableInfo.Controls.Add(this.pnlAdhocWBSSubtask, 0, 3);
            this.tblDeliverableInfo.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblDeliverableInfo.Location = new System.Drawing.Point(0, 0);
            this.tblDeliverableInfo.Name = "tblDeliverableInfo";
            this.tblDeliverableInfo.Padding = new System.Windows.Forms.Padding(0, 0, 13, 0);
            this.tblDeliverableInfo.RowCount = 10;
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle());
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 97F));
            this.tblDeliverableInfo.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 205F));
            this.tblDeliverableInfo.Size = new System.Drawing.Size(293, 587);
            this.tblDeliverableInfo.TabIndex = 2;
            this.tblDeliverableInfo.Visible = false;
            // 
            // txtDeliverableID
            // 
            this.txtDeliverableID.Location = new System.Drawing.Point(3, 277);
            this.txtDeliverableID.Name = "txtDeliverableID";
            this.txtDeliverableID.Size = new System.Drawing.Size(100, 20);
            this.txtDeliverableID.TabIndex = 1;
            this.txtDeliverableID.Visible = false;
            // 
            // tableLayoutPanel6
            // 
            this.tableLayoutPanel6.ColumnCount = 3;
            this.tableLayoutPanel6.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.83193F));
            this.tableLayoutPanel6.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.57143F));
            this.tableLayoutPanel6.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.17647F));
            this.tableLayoutPanel6.Controls.Add(this.btnDelSave, 0, 0);
            this.tableLayoutPanel6.Controls.Add(this.btnDelRemove, 1, 0);
            this.tableLayoutPanel6.Controls.Add(this.btnAdHocDelLibDelete, 2, 0);
            this.tableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel6.Location = new System.Drawing.Point(3, 240);
            this.tableLayoutPanel6.Name = "tableLayoutPanel6";
            this.tableLayoutPanel6.RowCount = 1;
            this.tableLayoutPanel6.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100F));
            this.tableLayoutPanel6.Size = new System.Drawing.Size(274, 31);
            this.tableLayoutPanel6.TabIndex = 6;
            // 
            // btnDelSave
            // 
            this.btnDelSave.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnDelSave.Location = new System.Drawing.Point(3, 3);
            this.btnDelSave.Name = "btnDelSave";
            this.btnDelSave.Size = new System.Drawing.Size(76, 24);
            this.btnDelSave.TabIndex = 7;
            this.btnDelSave.Text = "Save";
            this.btnDelSave.UseVisualStyleBackColor = true;
            this.btnDelSave.Click += new System.EventHandler(this.btnDelSave_Click_1);
            // 
            // btnDelRemove
            // 
            this.btnDelRemove.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnDelRemove.Enabled = false;
            this.btnDelRemove.Location = new System.Drawing.Point(85, 3);
            this.btnDelRemove.Name = "btnDelRemove";
            this.btnDelRemove.Size = new System.Drawing.Size(72, 24);
            this.btnDelRemove.TabIndex = 8;
            this.btnDelRemove.Text = "Remove";
            this.btnDelRemove.UseVisualStyleBackColor = true;
            this.btnDelRemove.Click += new System.EventHandler(this.btnRemoveDeliverable_Click);
            // 
            // btnAdHocDelLibDelete
            // 
            this.btnAdHocDelLibDelete.Dock = System.Windows.Forms.DockStyle.Top;
            this.btnAdHocDelLibDelete.Enabled = false;
            this.btnAdHocDelLibDelete.Location = new System.Drawing.Point(163, 3);
            this.btnAdHocDelLibDelete.Name = "btnAdHocDelLibDelete";
            this.btnAdHocDelLibDelete.Size = new System.Drawing.Size(108, 24);
            this.btnAdHocDelLibDelete.TabIndex = 9;
            this.btnAdHocDelLibDelete.Text = "Delete from Lib";
            this.btnAdHocDelLibDelete.UseCompatibleTextRendering = true;
            this.btnAdHocDelLibDelete.UseVisualStyleBackColor = true;
            this.btnAdHocDelLibDelete.Click += new System.EventHandler(this.btnAdHocDelLibDelete_Click);
            // 
            // chkDelDoSaveinLib
            // 
            this.chkDelDoSaveinLib.AutoSize = true;
            this.chkDelDoSaveinLib.Location = new System.Drawing.Point(3, 217);
            this.chkDelDoSaveinLib.Name = "chkDelDoSaveinLib";
            this.chkDelDoSaveinLib.Size = new System.Drawing.Size(122, 17);
            this.chkDelDoSaveinLib.TabIndex = 5;
            this.chkDelDoSaveinLib.Text = "Save In User Library";
            this.chkDelDoSaveinLib.UseVisualStyleBackColor = true;
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(3, 114);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(60, 13);
            this.label11.TabIndex = 3;
            this.label11.Text = "Description";
            // 
            // txtDeliverableName
            // 
            this.txtDeliverableName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtDeliverableName.Location = new System.Drawing.Point(3, 42);
            this.txtDeliverableName.Name = "txtDeliverableName";
            this.txtDeliverableName.Size = new System.Drawing.Size(274, 20);
            this.txtDeliverableName.TabIndex = 1;
            this.txtDeliverableName.Tag = "required";
            this.txtDeliverableName.Validating += new System.ComponentModel.CancelEventHandler(this.txtDeliverableName_Validating);
            this.txtDeliverableName.Validated += new System.EventHandler(this.txtDeliverableName_Validated);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(3, 26);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(35, 13);
            this.label2.TabIndex = 0;
            this.label2.Text = "Name";
            this.label2.Click += new System.EventHandler(this.label2_Click);
            // 
            // lblMessage
            // 
            this.lblMessage.AutoSize = true;
            this.lblMessage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblMessage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblMessage.Location = new System.Drawing.Point(3, 0);
            this.lblMessage.Name = "lblMessage";
            this.lblMessage.Size = new System.Drawing.Size(274, 26);
            this.lblMessage.TabIndex = 7;
            this.lblMessage.Text = "Ad hoc task is required before we add ad hoc deliverable";
            // 
            // txtDeliDesc
            // 
            this.txtDeliDesc.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.txtDeliDesc.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.txtDeliDesc.BodyHtml = null;
            this.txtDeliDesc.BodyText = null;
            this.txtDeliDesc.DocumentText = resources.GetString("txtDeliDesc.DocumentText");
            this.txtDeliDesc.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.txtDeliDesc.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.txtDeliDesc.FontSize = FontSize.Three;
            this.txtDeliDesc.Location = new System.Drawing.Point(3, 132);
            this.txtDeliDesc.Name = "txtDeliDesc";
            this.txtDeliDesc.ShowToolStrip = false;
            this.txtDeliDesc.Size = new System.Drawing.Size(274, 77);
            this.txtDeliDesc.TabIndex = 4;
            // 
            // pnlAdhocWBSSubtask
            // 
            this.pnlAdhocWBSSubtask.Controls.Add(this.cmbWBSSubTask);
            this.pnlAdhocWBSSubtask.Controls.Add(this.lblSubTask);
            this.pnlAdhocWBSSubtask.Controls.Add(this.cmbAdhocSubTask);
            this.pnlAdhocWBSSubtask.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlAdhocWBSSubtask.Location = new System.Drawing.Point(3, 65);
            this.pnlAdhocWBSSubtask.Margin = new System.Windows.Forms.Padding(3, 0, 0, 0);
            this.pnlAdhocWBSSubtask.Name = "pnlAdhocWBSSubtask";
            this.pnlAdhocWBSSubtask.Padding = new System.Windows.Forms.Padding(0, 0, 18, 0);
            this.pnlAdhocWBSSubtask.Size = new System.Drawing.Size(277, 49);
            this.pnlAdhocWBSSubtask.TabIndex = 2;
            // 
            // cmbWBSSubTask
            // 
            this.cmbWBSSubTask.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.cmbWBSSubTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbWBSSubTask.FormattingEnabled = true;
            this.cmbWBSSubTask.Location = new System.Drawing.Point(0, 7);
            this.cmbWBSSubTask.Margin = new System.Windows.Forms.Padding(3, 3, 15, 3);
            this.cmbWBSSubTask.Name = "cmbWBSSubTask";
            this.cmbWBSSubTask.Size = new System.Drawing.Size(259, 21);
            this.cmbWBSSubTask.TabIndex = 1;
            this.cmbWBSSubTask.Visible = false;
            // 
            // lblSubTask
            // 
            this.lblSubTask.AutoSize = true;
            this.lblSubTask.Dock = System.Windows.Forms.DockStyle.Top;
            this.lblSubTask.Location = new System.Drawing.Point(0, 0);
            this.lblSubTask.Name = "lblSubTask";
            this.lblSubTask.Size = new System.Drawing.Size(50, 13);
            this.lblSubTask.TabIndex = 0;
            this.lblSubTask.Text = "SubTask";
            // 
            // cmbAdhocSubTask
            // 
            this.cmbAdhocSubTask.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.cmbAdhocSubTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbAdhocSubTask.FormattingEnabled = true;
            this.cmbAdhocSubTask.Location = new System.Drawing.Point(0, 28);
            this.cmbAdhocSubTask.Margin = new System.Windows.Forms.Padding(3, 3, 15, 3);
            this.cmbAdhocSubTask.Name = "cmbAdhocSubTask";
            this.cmbAdhocSubTask.Size = new System.Drawing.Size(259, 21);
            this.cmbAdhocSubTask.TabIndex = 2;
            this.cmbAdhocSubTask.Tag = "required";
            this.cmbAdhocSubTask.Validating += new System.ComponentModel.CancelEventHandler(this.cmbAdhocSubTask_Validating);
            this.cmbAdhocSubTask.Validated += new System.EventHandler(this.cmbAdhocSubTask_Validated);
            // 
            // panDelRightTop
            // 
            this.panDelRightTop.Controls.Add(this.toolStrip3);
            this.panDelRightTop.Controls.Add(this.toolStrip4);
            this.panDelRightTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panDelRightTop.Location = new System.Drawing.Point(0, 0);
            this.panDelRightTop.Name = "panDelRightTop";
            this.panDelRightTop.Size = new System.Drawing.Size(293, 31);
            this.panDelRightTop.TabIndex = 3;
            // 
            // toolStrip3
            // 
            this.toolStrip3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip3.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsDelRightCaption});
            this.toolStrip3.Location = new System.Drawing.Point(0, 0);
            this.toolStrip3.Name = "toolStrip3";
            this.toolStrip3.Size = new System.Drawing.Size(293, 31);
            this.toolStrip3.TabIndex = 5;
            this.toolStrip3.Text = "toolStrip4";
            // 
            // tsDelRightCaption
            // 
            this.tsDelRightCaption.Font = new System.Drawing.Font("Tahoma", 11F, System.Drawing.FontStyle.Bold);
            this.tsDelRightCaption.Name = "tsDelRightCaption";
            this.tsDelRightCaption.Size = new System.Drawing.Size(95, 28);
            this.tsDelRightCaption.Text = "Deliverable";
            // 
            // toolStrip4
            // 
            this.toolStrip4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip4.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripSeparator10,
            this.toolStripSeparator11,
            this.toolStripDropDownButton2,
            this.toolStripButton2});
            this.toolStrip4.Location = new System.Drawing.Point(0, 0);
            this.toolStrip4.Name = "toolStrip4";
            this.toolStrip4.Size = new System.Drawing.Size(293, 31);
            this.toolStrip4.TabIndex = 3;
            this.toolStrip4.Text = "toolStrip4";
            // 
            // toolStripSeparator10
            // 
            this.toolStripSeparator10.Name = "toolStripSeparator10";
            this.toolStripSeparator10.Size = new System.Drawing.Size(6, 31);
            // 
            // toolStripSeparator11
            // 
            this.toolStripSeparator11.Name = "toolStripSeparator11";
            this.toolStripSeparator11.Size = new System.Drawing.Size(6, 31);
            // 
            // toolStripDropDownButton2
            // 
            this.toolStripDropDownButton2.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripMenuItem3,
            this.toolStripMenuItem4});
            this.toolStripDropDownButton2.Image = global::GaldaLor.eSOW.Properties.Resources.Blue_Plus;
            this.toolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripDropDownButton2.Name = "toolStripDropDownButton2";
            this.toolStripDropDownButton2.Size = new System.Drawing.Size(85, 28);
            this.toolStripDropDownButton2.Text = "Add New";
            // 
            // toolStripMenuItem3
            // 
            this.toolStripMenuItem3.Name = "toolStripMenuItem3";
            this.toolStripMenuItem3.Size = new System.Drawing.Size(170, 22);
            this.toolStripMenuItem3.Text = "Adhoc Sub Task";
            // 
            // toolStripMenuItem4
            // 
            this.toolStripMenuItem4.Name = "toolStripMenuItem4";
            this.toolStripMenuItem4.Size = new System.Drawing.Size(170, 22);
            this.toolStripMenuItem4.Text = "Adhoc Deliverable";
            // 
            // toolStripButton2
            // 
            this.toolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.toolStripButton2.Image = ((System.Drawing.Image)(resources.GetObject("toolStripButton2.Image")));
            this.toolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButton2.Name = "toolStripButton2";
            this.toolStripButton2.Size = new System.Drawing.Size(23, 28);
            this.toolStripButton2.Text = "toolStripButton3";
            // 
            // tabProjectSummary
            // 
            this.tabProjectSummary.Controls.Add(this.ucSubTaskGraph);
            this.tabProjectSummary.Location = new System.Drawing.Point(4, 22);
            this.tabProjectSummary.Name = "tabProjectSummary";
            this.tabProjectSummary.Size = new System.Drawing.Size(985, 624);
            this.tabProjectSummary.TabIndex = 2;
            this.tabProjectSummary.Text = "Project Summary";
            this.tabProjectSummary.UseVisualStyleBackColor = true;
            // 
            // ucSubTaskGraph
            // 
            this.ucSubTaskGraph.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ucSubTaskGraph.Location = new System.Drawing.Point(0, 0);
            this.ucSubTaskGraph.Name = "ucSubTaskGraph";
            this.ucSubTaskGraph.Size = new System.Drawing.Size(985, 624);
            this.ucSubTaskGraph.TabIndex = 0;
            // 
            // tableLayoutPanel2
            // 
            this.tableLayoutPanel2.ColumnCount = 3;
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.80952F));
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.19048F));
            this.tableLayoutPanel2.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100F));
            this.tableLayoutPanel2.Controls.Add(this.lblUom, 0, 0);
            this.tableLayoutPanel2.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            this.tableLayoutPanel2.RowCount = 1;
            this.tableLayoutPanel2.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel2.Size = new System.Drawing.Size(200, 100);
            this.tableLayoutPanel2.TabIndex = 0;
            // 
            // lblUom
            // 
            this.lblUom.AutoSize = true;
            this.lblUom.Location = new System.Drawing.Point(3, 0);
            this.lblUom.Name = "lblUom";
            this.lblUom.Size = new System.Drawing.Size(16, 39);
            this.lblUom.TabIndex = 92;
            this.lblUom.Text = "UOM";
            // 
            // tblTask
            // 
            this.tblTask.ColumnCount = 1;
            this.tblTask.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblTask.Controls.Add(this.tblTaskButtons, 0, 4);
            this.tblTask.Location = new System.Drawing.Point(0, 0);
            this.tblTask.Name = "tblTask";
            this.tblTask.RowCount = 6;
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.18518F));
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.81481F));
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18F));
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 192F));
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35F));
            this.tblTask.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8F));
            this.tblTask.Size = new System.Drawing.Size(435, 587);
            this.tblTask.TabIndex = 126;
            // 
            // tblTaskButtons
            // 
            this.tblTaskButtons.ColumnCount = 2;
            this.tblTaskButtons.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblTaskButtons.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblTaskButtons.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tblTaskButtons.Location = new System.Drawing.Point(3, 546);
            this.tblTaskButtons.Name = "tblTaskButtons";
            this.tblTaskButtons.RowCount = 1;
            this.tblTaskButtons.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tblTaskButtons.Size = new System.Drawing.Size(429, 29);
            this.tblTaskButtons.TabIndex = 125;
            // 
            // tableLayoutPanel5
            // 
            this.tableLayoutPanel5.ColumnCount = 1;
            this.tableLayoutPanel5.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel5.Controls.Add(this.label8, 0, 0);
            this.tableLayoutPanel5.Controls.Add(this.txtTaskName, 0, 1);
            this.tableLayoutPanel5.Controls.Add(this.txtTaskDesc, 0, 3);
            this.tableLayoutPanel5.Controls.Add(this.label5, 0, 2);
            this.tableLayoutPanel5.Controls.Add(this.tableLayoutPanel9, 0, 4);
            this.tableLayoutPanel5.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel5.Name = "tableLayoutPanel5";
            this.tableLayoutPanel5.RowCount = 6;
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 35.18518F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 64.81481F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 143F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42F));
            this.tableLayoutPanel5.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50F));
            this.tableLayoutPanel5.Size = new System.Drawing.Size(251, 311);
            this.tableLayoutPanel5.TabIndex = 125;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(3, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(35, 13);
            this.label8.TabIndex = 124;
            this.label8.Text = "Name";
            // 
            // txtTaskName
            // 
            this.txtTaskName.Dock = System.Windows.Forms.DockStyle.Fill;
            this.txtTaskName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtTaskName.Location = new System.Drawing.Point(3, 23);
            this.txtTaskName.Name = "txtTaskName";
            this.txtTaskName.Size = new System.Drawing.Size(245, 20);
            this.txtTaskName.TabIndex = 4;
            // 
            // txtTaskDesc
            // 
            this.txtTaskDesc.BodyHtml = null;
            this.txtTaskDesc.BodyText = null;
            this.txtTaskDesc.DocumentText = resources.GetString("txtTaskDesc.DocumentText");
            this.txtTaskDesc.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.txtTaskDesc.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.txtTaskDesc.FontSize = FontSize.Three;
            this.txtTaskDesc.Location = new System.Drawing.Point(3, 78);
            this.txtTaskDesc.Name = "txtTaskDesc";
            this.txtTaskDesc.ShowToolStrip = true;
            this.txtTaskDesc.Size = new System.Drawing.Size(245, 134);
            this.txtTaskDesc.TabIndex = 5;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(3, 57);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(60, 13);
            this.label5.TabIndex = 114;
            this.label5.Text = "Description";
            // 
            // tableLayoutPanel9
            // 
            this.tableLayoutPanel9.ColumnCount = 2;
            this.tableLayoutPanel9.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel9.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel9.Controls.Add(this.btnTaskCancel, 1, 0);
            this.tableLayoutPanel9.Controls.Add(this.btnTaskSave, 0, 0);
            this.tableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel9.Location = new System.Drawing.Point(3, 221);
            this.tableLayoutPanel9.Name = "tableLayoutPanel9";
            this.tableLayoutPanel9.RowCount = 1;
            this.tableLayoutPanel9.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel9.Size = new System.Drawing.Size(245, 36);
            this.tableLayoutPanel9.TabIndex = 125;
            // 
            // btnTaskCancel
            // 
            this.btnTaskCancel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnTaskCancel.Location = new System.Drawing.Point(125, 3);
            this.btnTaskCancel.Name = "btnTaskCancel";
            this.btnTaskCancel.Size = new System.Drawing.Size(117, 30);
            this.btnTaskCancel.TabIndex = 7;
            this.btnTaskCancel.Text = "Cancel";
            this.btnTaskCancel.UseVisualStyleBackColor = true;
            // 
            // btnTaskSave
            // 
            this.btnTaskSave.Dock = System.Windows.Forms.DockStyle.Fill;
            this.btnTaskSave.Location = new System.Drawing.Point(3, 3);
            this.btnTaskSave.Name = "btnTaskSave";
            this.btnTaskSave.Size = new System.Drawing.Size(116, 30);
            this.btnTaskSave.TabIndex = 6;
            this.btnTaskSave.Text = "Save";
            this.btnTaskSave.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel10
            // 
            this.tableLayoutPanel10.ColumnCount = 1;
            this.tableLayoutPanel10.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel10.Controls.Add(this.label4, 0, 0);
            this.tableLayoutPanel10.Controls.Add(this.textBox1, 0, 1);
            this.tableLayoutPanel10.Controls.Add(this.richTextBox1, 0, 3);
            this.tableLayoutPanel10.Controls.Add(this.label7, 0, 2);
            this.tableLayoutPanel10.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel10.Name = "tableLayoutPanel10";
            this.tableLayoutPanel10.RowCount = 4;
            this.tableLayoutPanel10.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel10.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel10.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel10.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel10.Size = new System.Drawing.Size(200, 100);
            this.tableLayoutPanel10.TabIndex = 0;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(3, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(35, 13);
            this.label4.TabIndex = 124;
            this.label4.Text = "Name";
            // 
            // textBox1
            // 
            this.textBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBox1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.textBox1.Location = new System.Drawing.Point(3, 23);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(194, 20);
            this.textBox1.TabIndex = 4;
            // 
            // richTextBox1
            // 
            this.richTextBox1.BodyHtml = null;
            this.richTextBox1.BodyText = null;
            this.richTextBox1.DocumentText = resources.GetString("richTextBox1.DocumentText");
            this.richTextBox1.EditorBackColor = System.Drawing.Color.FromArgb(255, 255, 255);
            this.richTextBox1.EditorForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.richTextBox1.FontSize = FontSize.Three;
            this.richTextBox1.Location = new System.Drawing.Point(3, 63);
            this.richTextBox1.Name = "richTextBox1";
            this.richTextBox1.ShowToolStrip = true;
            this.richTextBox1.Size = new System.Drawing.Size(194, 34);
            this.richTextBox1.TabIndex = 5;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(3, 40);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(60, 13);
            this.label7.TabIndex = 114;
            this.label7.Text = "Description";
            // 
            // tableLayoutPanel11
            // 
            this.tableLayoutPanel11.ColumnCount = 2;
            this.tableLayoutPanel11.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel11.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50F));
            this.tableLayoutPanel11.Controls.Add(this.button1, 1, 0);
            this.tableLayoutPanel11.Location = new System.Drawing.Point(0, 0);
            this.tableLayoutPanel11.Name = "tableLayoutPanel11";
            this.tableLayoutPanel11.RowCount = 1;
            this.tableLayoutPanel11.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20F));
            this.tableLayoutPanel11.Size = new System.Drawing.Size(200, 100);
            this.tableLayoutPanel11.TabIndex = 0;
            // 
            // button1
            // 
            this.button1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.button1.Location = new System.Drawing.Point(103, 3);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(94, 94);
            this.button1.TabIndex = 7;
            this.button1.Text = "Cancel";
            this.button1.UseVisualStyleBackColor = true;
            // 
            // button2
            // 
            this.button2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.button2.Location = new System.Drawing.Point(3, 3);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(116, 30);
            this.button2.TabIndex = 6;
            this.button2.Text = "Save";
            this.button2.UseVisualStyleBackColor = true;
            // 
            // gridGroupingControl1
            // 
            this.gridGroupingControl1.BackColor = System.Drawing.SystemColors.Window;
            this.gridGroupingControl1.Location = new System.Drawing.Point(-221, -46);
            this.gridGroupingControl1.Name = "gridGroupingControl1";
            this.gridGroupingControl1.Size = new System.Drawing.Size(130, 80);
            this.gridGroupingControl1.TabIndex = 0;
            this.gridGroupingControl1.TableDescriptor.ForceEmptyColumns = true;
            this.gridGroupingControl1.TableDescriptor.ForceEmptyRelations = true;
            this.gridGroupingControl1.TableDescriptor.ForceEmptyVisibleColumns = true;
            this.gridGroupingControl1.Text = "gridGroupingControl1";
            this.gridGroupingControl1.VersionInfo = "6.102.0.34";
            // 
            // error providers
            // 
            this.epName.ContainerControl = this;
            this.epBU.ContainerControl = this;
            this.epConstantHours.ContainerControl = this;
            this.epPractice.ContainerControl = this;
            this.epShortDesc.ContainerControl = this;
            this.epLongDesc.ContainerControl = this;
            this.epVariable.ContainerControl = this;
            this.epCategory.ContainerControl = this;
            this.epUOM.ContainerControl = this;
            this.epResourceType.ContainerControl = this;
            this.epMultiplier.ContainerControl = this;
            this.epAdHocSubTask.ContainerControl = this;
            this.epDeliverableName.ContainerControl = this;
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "Z_2.jpg");
            // 
            // ProjectScope
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tbProjectScope);
            this.Name = "ProjectScope";
            this.Padding = new System.Windows.Forms.Padding(0, 0, 5, 0);
            this.Size = new System.Drawing.Size(998, 650);
            this.Load += new System.EventHandler(this.TestProjectScope_Load);
            this.Resize += new System.EventHandler(this.ProjectScope_Resize);
            this.tbProjectScope.ResumeLayout(false);
            this.tabWbsTask.ResumeLayout(false);
            this.baseSP.Panel1.ResumeLayout(false);
            this.baseSP.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.baseSP)).EndInit();
            this.baseSP.ResumeLayout(false);
            this.panLeftBody.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.treeViewWbs)).EndInit();
            this.panTSTV.ResumeLayout(false);
            this.panTSTV.PerformLayout();
            this.tsTV.ResumeLayout(false);
            this.tsTV.PerformLayout();
            this.rightSP.Panel1.ResumeLayout(false);
            this.rightSP.Panel2.ResumeLayout(false);
            this.rightSP.Panel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rightSP)).EndInit();
            this.rightSP.ResumeLayout(false);
            this.panMiddleBody.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdWbsTask)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.wbsProjectScope)).EndInit();
            this.panTSGrid.ResumeLayout(false);
            this.panTSGrid.PerformLayout();
            this.tsGrid.ResumeLayout(false);
            this.tsGrid.PerformLayout();
            this.panRightBody.ResumeLayout(false);
            this.panRightBody.PerformLayout();
            this.tblSubTaskInfo.ResumeLayout(false);
            this.tblSubTaskInfo.PerformLayout();
            this.tableLayoutPanel3.ResumeLayout(false);
            this.tableLayoutPanel3.PerformLayout();
            this.tableLayoutPanel8.ResumeLayout(false);
            this.tableLayoutPanel8.PerformLayout();
            this.pnlDelAndCat.ResumeLayout(false);
            this.pnlDelAndCat.PerformLayout();
            this.pnlDelInfo.ResumeLayout(false);
            this.pnlDelcmb.ResumeLayout(false);
            this.tblBuAndPractice.ResumeLayout(false);
            this.tblBuAndPractice.PerformLayout();
            this.tableLayoutPanel7.ResumeLayout(false);
            this.panEditableArea.ResumeLayout(false);
            this.panEditableArea.PerformLayout();
            this.toolStrip2.ResumeLayout(false);
            this.toolStrip2.PerformLayout();
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.tabDeliverables.ResumeLayout(false);
            this.spDeliverables.Panel1.ResumeLayout(false);
            this.spDeliverables.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.spDeliverables)).EndInit();
            this.spDeliverables.ResumeLayout(false);
            this.panDelLeftTV.ResumeLayout(false);
            this.tblTaskInfo.ResumeLayout(false);
            this.tblTaskInfo.PerformLayout();
            this.tableLayoutPanel12.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.treeViewDeliverables)).EndInit();
            this.panDelLeftTS.ResumeLayout(false);
            this.panDelLeftTS.PerformLayout();
            this.toolStrip5.ResumeLayout(false);
            this.toolStrip5.PerformLayout();
            this.spDelRight.Panel1.ResumeLayout(false);
            this.spDelRight.Panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.spDelRight)).EndInit();
            this.spDelRight.ResumeLayout(false);
            this.panDelMiddle.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.grdDeliverables)).EndInit();
            this.panDelGridTS.ResumeLayout(false);
            this.panDelGridTS.PerformLayout();
            this.toolStrip6.ResumeLayout(false);
            this.toolStrip6.PerformLayout();
            this.panDelRightBody.ResumeLayout(false);
            this.tblDeliverableInfo.ResumeLayout(false);
            this.tblDeliverableInfo.PerformLayout();
            this.tableLayoutPanel6.ResumeLayout(false);
            this.pnlAdhocWBSSubtask.ResumeLayout(false);
            this.pnlAdhocWBSSubtask.PerformLayout();
            this.panDelRightTop.ResumeLayout(false);
            this.panDelRightTop.PerformLayout();
            this.toolStrip3.ResumeLayout(false);
            this.toolStrip3.PerformLayout();
            this.toolStrip4.ResumeLayout(false);
            this.toolStrip4.PerformLayout();
            this.tabProjectSummary.ResumeLayout(false);
            this.tableLayoutPanel2.ResumeLayout(false);
            this.tableLayoutPanel2.PerformLayout();
            this.tblTask.ResumeLayout(false);
            this.tableLayoutPanel5.ResumeLayout(false);
            this.tableLayoutPanel5.PerformLayout();
            this.tableLayoutPanel9.ResumeLayout(false);
            this.tableLayoutPanel10.ResumeLayout(false);
            this.tableLayoutPanel10.PerformLayout();
            this.tableLayoutPanel11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.gridGroupingControl1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epName)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epBU)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epConstantHours)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epPractice)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epShortDesc)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epLongDesc)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epVariable)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epCategory)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epUOM)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epResourceType)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epMultiplier)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epAdHocSubTask)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.epDeliverableName)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
