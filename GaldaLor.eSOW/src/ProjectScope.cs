/*
 * Builds the scope-editing control for a project's work breakdown: the constructors attach a
 * manager, the Load handler configures the two grouping grids and fills the page once, and
 * PopulatePageData rebuilds the trees, grids and pick lists. Every pick list is bound with a
 * placeholder row at index 0 whose text is "--Select--" and whose value is "-1", so that index or
 * value means nothing is chosen. _managerClass is read by every bind step, so it has to be set
 * before PopulatePageData runs. The grids group by task group and by deliverable category, and
 * groups are ordered by the average of a hidden index summary. A covered-range handler on the task
 * grid merges caption cells across captionCoverCols columns.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Drawing;
using System.Windows.Forms;
using GaldaLor.eSOW.Entity;
using GaldaLor.eSOW.Library;
using GaldaLor.eSOW.Library.Enumerations;
using GaldaLor.eSOW.Manager;
using GaldaLor.eSOW.Schema;
using Syncfusion.Windows.Forms.Grid;
using Syncfusion.Windows.Forms.Grid.Grouping;
using Syncfusion.Windows.Forms.Tools;
using TreeNodeAdv = Syncfusion.Windows.Forms.Tools.TreeNodeAdv;
using RichTextBox = GaldaLor.eSOW.ControlLibrary.RichTextBox;

namespace GaldaLor.eSOW
{
	/// <summary>
	/// Summary description for ProjectScope.
	/// </summary>
	public partial class ProjectScope : UserControl
	{
		#region local variables

        /// <summary>
        /// Resource lookup keyed to this control's type.
        /// </summary>
        private System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ProjectScope));       
		#region const string

        private string STR_ZERO_LEVEL = "new zero";
        private string STR_ZERO_LEVEL_TEXT = "Zero Level Text";
        private string STR_TRUE = "true";
        private string STR_FALSE = "false";

		#endregion const string

		// current selected right side component
		private ScopeItemSource currentRightComponenet;

		private bool isAddNewClicked = false;

		private wbs.subtaskDataTable subtaskTable = new wbs.subtaskDataTable();

		private GridGroup currentGroup;

		/// <summary>
		/// Created once with fixed text. PopulatePageData clears its children on each call, so the
		/// same parent node object is reused every time the page is rebuilt.
		/// </summary>
		private TreeNodeAdv AdHocParentNode = new TreeNodeAdv("AdHoc SubTask");

        private TreeNodeAdv categoryNode;
        private TreeNodeAdv serviceNode;
        private TreeNodeAdv taskNode;
        private TreeNodeAdv subTaskNode;
        private TreeNodeAdv subTask_Last_ActiveNode;
        private TreeNodeAdv deliverable_Last_ActiveNode;
        /// <summary>
        /// Assigned in a constructor only when a manager is present; otherwise it keeps its
        /// default.
        /// </summary>
        private TreeNodeAdv AdHocDeliverableParentNode;

        /// <summary>
        /// Count of extra columns a caption cell is merged across, to the right of its start
        /// column. With 2, a caption covers three cells. ConfigSubTaskGrid sets it again for both
        /// grids.
        /// </summary>
        private int captionCoverCols = 2;
		#endregion Variables

        /// <summary>
        /// Every Bind method below reads Wbs_Manager or Project_Scope_Manager from this field
        /// without a null check, so it must be assigned before PopulatePageData is called.
        /// </summary>
        public ManagerClass _managerClass;
	    /// <summary>
	    /// Shared helper: it applies control settings in the constructors and writes every
	    /// exception log in this control.
	    /// </summary>
	    private Common gen = new Common();
        private AutoCompleteStringCollection quickAddCollection = new AutoCompleteStringCollection();

        #region Controls
        private System.ComponentModel.IContainer components;
        private TabControl tbProjectScope;
        private TabPage tabWbsTask;
        private SplitContainer baseSP;
        private Panel panLeftBody;
        private TreeViewAdv treeViewWbs;
        private Panel panTSTV;
        private ToolStrip tsTV;
        private ToolStripSeparator toolStripSeparator1;
        private ToolStripButton btnCollapse;
        private ToolStripButton btnExpand;
        private SplitContainer rightSP;
        private Panel panMiddleBody;
        private Panel panTSGrid;
        private ToolStrip tsGrid;
        private ToolStripButton upArrow;
        private ToolStripButton arrowDown;
        private ToolStripSeparator toolStripSeparator2;
        private ToolStripButton toolRemove;
        private ToolStripSeparator toolStripSeparator3;
        private ToolStripDropDownButton toolAdd;
        private ToolStripMenuItem addAdhocSubTask;
        private ToolStripMenuItem addAdhocDeliverable;
        private Panel panRightBody;
        private TextBox txtID;
        private CheckBox chkSaveInLib;
        private RichTextBox rtfLongDesc;
        private RichTextBox rtfShortDesc;
        private Label lblTotalHours;
        private TextBox txtTotalHours;
        private TextBox txtMultiplier;
        private Label lblMultiplier;
        private Label lblPractice;
        private TextBox txtPractice;
        private TextBox txtBu;
        private Label lblBu;
        private ComboBox cmbResourceType;
        private Label lblResourceType;
        private TextBox txtConstantHours;
        private Label lblLongDesc;
        private Label lblConstantHours;
        private Label lblShortDesc;
        private Panel panEditableArea;
        private ToolStrip toolStrip2;
        private ToolStripLabel tsTaskCaption;
        private ToolStrip toolStrip1;
        private ToolStripSeparator toolStripSeparator4;
        private ToolStripSeparator toolStripSeparator5;
        private ToolStripDropDownButton toolStripDropDownButton1;
        private ToolStripMenuItem toolStripMenuItem1;
        private ToolStripMenuItem toolStripMenuItem2;
        private ToolStripButton toolStripButton5;
        private TabPage tabDeliverables;
        private SplitContainer spDeliverables;
        private TreeViewAdv treeViewDeliverables;
        private Panel panDelLeftTS;
        private SplitContainer spDelRight;
        private Panel panDelGridTS;
        private Panel panDelRightTop;
        private ToolStrip toolStrip4;
        private ToolStripSeparator toolStripSeparator10;
        private ToolStripSeparator toolStripSeparator11;
        private ToolStripDropDownButton toolStripDropDownButton2;
        private ToolStripMenuItem toolStripMenuItem3;
        private ToolStripMenuItem toolStripMenuItem4;
        private ToolStripButton toolStripButton2;
        private TabPage tabProjectSummary;
        private ToolStrip toolStrip3;
        private ToolStripLabel tsDelRightCaption;
        private ToolStrip toolStrip5;
        private ToolStripTextBox txtDeliverableSearch;
        private ToolStripSeparator toolStripSeparator6;
        private ToolStripButton imgCollapse;
        private ToolStripButton imgExpand;
        private ToolStrip toolStrip6;
        private ToolStripButton btnDeliverableUp;
        private ToolStripButton btnDeliverableDown;
        private ToolStripSeparator toolStripSeparator7;
        private ToolStripButton btnRemoveDeliverable;
        private ToolStripSeparator toolStripSeparator8;
        private ToolStripDropDownButton toolStripDropDownButton3;
        private ToolStripMenuItem btnAddAdhocTask;
        private ToolStripMenuItem btnAddAdHocDeliverable;
        private GaldaLor.eSOW.UserControls.SubTaskGraph ucSubTaskGraph;
        private TableLayoutPanel tblSubTaskInfo;
        private TextBox txtName;
        private Label label1;
        private TableLayoutPanel tableLayoutPanel3;
        private TableLayoutPanel tableLayoutPanel2;
        private Label lblUom;
        private TableLayoutPanel tblBuAndPractice;
        private TableLayoutPanel tableLayoutPanel7;
        private TableLayoutPanel tableLayoutPanel8;
        private TextBox txtUom;
        private Label label3;
        private Label lblVariables;
        private TextBox txtVariables;
        private ComboBox cmbWBSDel;
        private Panel panDelLeftTV;
        private Panel panDelMiddle;
        private Panel panDelRightBody;
        private TableLayoutPanel tblTask;
        private TableLayoutPanel tblTaskButtons;
        private TableLayoutPanel tableLayoutPanel5;
        private Label label8;
        private TextBox txtTaskName;
        private RichTextBox txtTaskDesc;
        private Label label5;
        private TableLayoutPanel tableLayoutPanel9;
        private Button btnTaskCancel;
        private Button btnTaskSave;
        private TableLayoutPanel tableLayoutPanel10;
        private Label label4;
        private TextBox textBox1;
        private RichTextBox richTextBox1;
        private Label label7;
        private TableLayoutPanel tableLayoutPanel11;
        private Button button1;
        private Button button2;
        private TableLayoutPanel tblTaskInfo;
        private Label label9;
        private TextBox txtWbsTaskName;
        private Label label10;
        private RichTextBox txtTaskDescription;
        private TableLayoutPanel tableLayoutPanel12;
        private Button btnWbsTaskSave;
        private Button button4;
        private Panel pnlDelInfo;
        private Label lblDeliverable;
        private Panel pnlDelcmb;
        private ComboBox cmbCategory;
        private TableLayoutPanel pnlDelAndCat;
        private GridGroupingControl gridGroupingControl1;
        private ErrorProvider epName;
        private ErrorProvider epBU;
        private ErrorProvider epConstantHours;
        private ErrorProvider epPractice;
        private ErrorProvider epShortDesc;
        private ErrorProvider epLongDesc;
        private ErrorProvider epVariable;
        private ErrorProvider epCategory;
        private ErrorProvider epUOM;
        private ErrorProvider epResourceType;
        private ErrorProvider epMultiplier;
        private ErrorProvider epAdHocSubTask;
        private TableLayoutPanel tblDeliverableInfo;
        private TextBox txtDeliverableID;
        private Panel pnlAdhocWBSSubtask;
        private ComboBox cmbAdhocSubTask;
        private ComboBox cmbWBSSubTask;
        private Label lblSubTask;
        private Label label11;
        private RichTextBox txtDeliDesc;
        private CheckBox chkDelDoSaveinLib;
        private TableLayoutPanel tableLayoutPanel6;
        private Button btnDelSave;
        private TextBox txtDeliverableName;
        private Label label2;
        private ErrorProvider epDeliverableName;
        private ToolStripTextBox txtSearch;
        private Button btnSave;
        private Button btnRemove;
        private Button btnAdHocLibDelete;
        private Button btnDelRemove;
        private Button btnAdHocDelLibDelete;
        private Label lblMessage;
        private GridGroupingControl grdWbsTask;
        private ToolStripButton btnGrdTaskCollapseAll;
        private ToolStripButton btnGrdTaskExpandAll;
        private ToolStripButton btnGrdDelCollapseAll;
        private ToolStripButton btnGrdDelExpandAll;
        private wbs wbsProjectScope;
        private GridGroupingControl grdDeliverables;
        private ToolStripSeparator toolStripSeparator9;
        private ToolStripSeparator toolStripSeparator12;
        private ToolStripButton btnTaskFind;
        private ToolStripButton btnDelSearch;
        private Label lblCategory;
        private ComboBox cmbAdhocDel;
        private ToolStripSeparator toolStripSeparator13;
        private ToolStripButton toolBtnReset;
        private ToolStripSeparator toolStripSeparator14;
        private ToolStripButton toolBtnDelReset;
        private ToolStripMenuItem tsZeroLevelSubTask;
        private ImageList imageList1;
        #endregion Controls

        #region "Constructors"
		/// <summary>
		/// InitializeComponent must run first, because gen.ControlSetting and ucSubTaskGraph work
		/// on the controls it creates.
		/// </summary>
		public ProjectScope()
		{
            InitializeComponent();
            gen.ControlSetting(this);
            if(_managerClass != null)
			{
                AdHocDeliverableParentNode = new TreeNodeAdv(_managerClass.User_Data_Manager.ADHOC_DELIVERABLE_PARENT_NODE_NAME);
                ucSubTaskGraph.Project_Scope_Manager = _managerClass.Project_Scope_Manager;
			}
		}

        public ProjectScope(ManagerClass manager)
        {
            // The manager is stored before InitializeComponent, so the null check below sees it.
            // When null is passed, the ad hoc deliverable node and the graph's scope manager are
            // left unset.
            _managerClass = manager;
            InitializeComponent();
            gen.ControlSetting(this);
            if (_managerClass != null)
            {
				AdHocDeliverableParentNode = new TreeNodeAdv(_managerClass.User_Data_Manager.ADHOC_DELIVERABLE_PARENT_NODE_NAME);
                ucSubTaskGraph.Project_Scope_Manager = _managerClass.Project_Scope_Manager;
            }
        }
        #endregion "Constructors"

        #region private Methods

        #region Display Title on Grid
        /// <summary>
        /// Display Title on Grid
        /// </summary>
        private void TableModel_QueryCoveredRange(Object sender, GridQueryCoveredRangeEventArgs e)
        {
            // Merges caption-row cells of grdWbsTask so the group caption text spans several
            // columns. Example: at group level 0 with plus/minus shown, startColumn is 1 and the
            // range is columns 1 to 3, so a query for column 2 returns cells (row,1) to (row,3).
            // Without plus/minus, startColumn is 0 and the range is columns 0 to 2.
            try
            {
                GridTable grid = grdWbsTask.Table;

                // Rows past the display element count are not looked up; they keep the grid's
                // normal covering.
                if (e.RowIndex < grid.DisplayElements.Count)
                {
                    // Check if row is a caption summary row.
                    Syncfusion.Grouping.Element element = grid.DisplayElements[e.RowIndex];
                    switch (element.Kind)
                    {
                        case Syncfusion.Grouping.DisplayElementKind.Caption:

                            // If the parent group does not expose group options, the cast yields
                            // null and the caption is not merged.
                            IGridGroupOptionsSource options = element.ParentGroup as IGridGroupOptionsSource;

                            if (options != null && options.GroupOptions.ShowCaptionSummaryCells)
                            {
                                // return a merged cell range that covers
                                // a few cells to in the caption rows.
                                int startColumn = element.GroupLevel + 1;
                                if (!options.GroupOptions.ShowCaptionPlusMinus)
                                    startColumn--;

                                // Only columns inside the merged span are answered. Other columns
                                // fall through with Handled left false, so the grid draws them as
                                // normal cells.
                                if (e.ColIndex >= startColumn && e.ColIndex <= startColumn + captionCoverCols)
                                {
                                    e.Range = GridRangeInfo.Cells(e.RowIndex, startColumn,
                                        e.RowIndex, startColumn + (captionCoverCols));

                                    e.Handled = true;
                                }
                            }
                            break;
                        default:
                            break;
                    }
                }
            }
            catch (Exception objException)
            {
                // Logged and not rethrown, so a failed query leaves that cell unmerged while
                // painting continues.
                gen.WriteExceptionLog(objException);
            }
        }
        #endregion

        #region load
        /// <summary>
        /// load form.
        /// </summary>
        private void TestProjectScope_Load(object sender, EventArgs e)
        {
            // Runs once when the control loads. Any failure, including one passed up from
            // ConfigSubTaskGrid or PopulatePageData, is logged here and not raised further.
            try
            {
				#region rictext setting

					// Hides the formatting tool strips on four of the rich-text editors.
					rtfLongDesc.ShowToolStrip = false;
					rtfShortDesc.ShowToolStrip = false;
					txtTaskDescription.ShowToolStrip = false;
					txtDeliDesc.ShowToolStrip = false;

					// Hooks click handlers on each editor's document. The handlers are attached
					// here, not in the designer.
					rtfLongDesc.Document.Click += new HtmlElementEventHandler(rtfLongDescDocument_Click);

					rtfShortDesc.Document.Click += new HtmlElementEventHandler(rtfShortDescDocument_Click);

					txtTaskDesc.Document.Click += new HtmlElementEventHandler(txtTaskDescDocument_Click);

					txtDeliDesc.Document.Click += new HtmlElementEventHandler(txtDeliDescDocument_Click);

				#endregion
				// The grids get their grouping, summary and covered-range setup before any data is
				// bound by PopulatePageData below.
				ConfigSubTaskGrid();
				this.AutoValidate = AutoValidate.EnableAllowFocusChange;
				// PopulatePageData is public, so the page may already be filled before Load. A
				// non-empty WBS tree skips the second fill.
				if (treeViewWbs.Nodes.Count == 0)
				{
					this.PopulatePageData();
				}
				// The deliverables tab's splitter is set to the WBS tab's position so both tabs
				// show the same left-pane width.
				spDeliverables.SplitterDistance = baseSP.SplitterDistance;
				// The first deliverables column gets 85% of the client width; for a 600-pixel-wide
				// grid that is Convert.ToInt32(510.0) = 510.
				this.grdDeliverables.TableDescriptor.Columns[0].Width = Convert.ToInt32(grdDeliverables.ClientRectangle.Width * .85);
				SetUpUi();
            }
            catch (Exception objException)
            {
                gen.WriteExceptionLog(objException);
            }
        }
        #endregion

        /// <summary>
		/// To set grid grouping.
		/// </summary>
		private void ConfigSubTaskGrid()
		{
			// Sets up both grouping grids the same way. A hidden "Caption" summary averages an
			// index column per group, and that average is used as the group sort key, so groups
			// follow their index order rather than their names.
			try
			{
				SetSubTaskColWidth();
				GridTableDescriptor tabDes = grdWbsTask.TableDescriptor;
				// Averages task_index within each group. For example, a group whose subtasks carry
				// indexes 1 and 3 averages 2.00 and sorts ahead of a group averaging 4.00.
				GridSummaryColumnDescriptor grp_count = new GridSummaryColumnDescriptor("task_index", Syncfusion.Grouping.SummaryType.DoubleAggregate, "task_index", "{Average:###.00}");
				GridSummaryRowDescriptor hd = new GridSummaryRowDescriptor();
				hd.Name = "Caption";
				// The summary row is hidden. It exists only so the average can be computed and
				// used for sorting.
				hd.Visible = false;
				hd.SummaryColumns.Add(grp_count);
				tabDes.SummaryRows.Add(hd);
				// Child groups show no summary rows.
				tabDes.ChildGroupOptions.ShowSummaries = false;

				// The covered-range handler is attached to the task grid only; grdDeliverables
				// gets no caption merging from it.
				grdWbsTask.TableModel.QueryCoveredRange += new GridQueryCoveredRangeEventHandler(TableModel_QueryCoveredRange);

                captionCoverCols = 2;
				// Caption rows use the record row height, so merged captions line up with the data
				// rows.
				grdWbsTask.TableOptions.CaptionRowHeight = grdWbsTask.TableOptions.RecordRowHeight;

				//Disable add new record option for the child records.
				grdWbsTask.ChildGroupOptions.ShowAddNewRecordBeforeDetails = false;

				// Clearing first leaves "group" as the only grouping column on the task grid.
				grdWbsTask.TableDescriptor.GroupedColumns.Clear();
				Syncfusion.Grouping.SortColumnDescriptor sortdes = new Syncfusion.Grouping.SortColumnDescriptor("group");
				// The sort is set twice on the same descriptor. The later call, made after the
				// descriptor is added, names the summary's Average property, so that call's
				// setting is the one left in place.
				sortdes.SetGroupSummarySortOrder(grp_count.GetSummaryDescriptorName(), "group");
				grdWbsTask.TableDescriptor.GroupedColumns.Add(sortdes);
				sortdes.SetGroupSummarySortOrder(grp_count.GetSummaryDescriptorName(), "Average");

				// Repeats the same setup for the deliverables grid, grouped by category and
				// ordered by the average of category_index.
				tabDes = grdDeliverables.TableDescriptor;
				grp_count = new GridSummaryColumnDescriptor("category_index", Syncfusion.Grouping.SummaryType.DoubleAggregate, "category_index", "{Average:###.00}");
				hd = new GridSummaryRowDescriptor();
				hd.Name = "Caption";
				hd.Visible = false;
				hd.SummaryColumns.Add(grp_count);
				tabDes.SummaryRows.Add(hd);
				tabDes.ChildGroupOptions.ShowSummaries = false;

                captionCoverCols = 2;
				grdDeliverables.TableOptions.CaptionRowHeight = grdDeliverables.TableOptions.RecordRowHeight;

				grdDeliverables.TableDescriptor.GroupedColumns.Clear();
				sortdes = new Syncfusion.Grouping.SortColumnDescriptor("category");
				sortdes.SetGroupSummarySortOrder(grp_count.GetSummaryDescriptorName(), "category");
				grdDeliverables.TableDescriptor.GroupedColumns.Add(sortdes);
				sortdes.SetGroupSummarySortOrder(grp_count.GetSummaryDescriptorName(), "Average");

				SetGridRowColor();
			}
			catch (Exception objException)
			{
				// Failures go back to the caller; from the Load handler they are logged there.
				throw objException;
			}

		}

        #region "Populate Page"

        public void PopulatePageData()
        {
            // Rebuilds the whole page in a fixed order: trees first, then grids, then the pick
            // lists, and finally the detail panels are docked into place.
            try
            {
                if (AdHocDeliverableParentNode == null && _managerClass != null)
                {
                    AdHocDeliverableParentNode = new TreeNodeAdv(_managerClass.User_Data_Manager.ADHOC_DELIVERABLE_PARENT_NODE_NAME);
                    ucSubTaskGraph.Project_Scope_Manager = _managerClass.Project_Scope_Manager;
                }
                SetSearchTextCaption(txtSearch);
                this.BackColor = SystemColors.Control;
                // Clears the WBS tree and the ad hoc parent's children so that a repeat call
                // rebuilds the trees rather than adding duplicates.
                treeViewWbs.Nodes.Clear();
                AdHocParentNode.Nodes.Clear();

                PopulateDeliverablesTreeView();
                this.PopulateTasksTreeView();
                this.BindWbsGrid();
                this.BindDeliverablesGrid();
                BindResources();
                this.BindWbsDeliverables();
                this.BindAdhocLibraryDeliverables();
                this.BindAdHocLibrarySubTasks();
                this.BindWbsSubTasks();
                this.BindWbsCategory();
                ClearInputFields();
                // tblSubTaskInfo and tblTaskInfo are both docked to fill panRightBody.
                // tblDeliverableInfo fills panDelRightBody.
                tblDeliverableInfo.Dock = DockStyle.Fill;
                panDelRightBody.Controls.Add(tblDeliverableInfo);
                tblSubTaskInfo.Dock = DockStyle.Fill;
                panRightBody.Controls.Add(tblSubTaskInfo);
                tblTaskInfo.Dock = DockStyle.Fill;
                panRightBody.Controls.Add(tblTaskInfo);

                #region wbs deliverables
                // Places the deliverable and category panel in column 0, row 8 of the subtask
                // detail table.
                tblSubTaskInfo.Controls.Add(pnlDelAndCat, 0, 8);
                #endregion

            }
            catch (ConstraintException cons)
            {
                gen.WriteExceptionLog(cons, false);
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion "Populate Page"

        #region Details Panel : Wbs Deliverables
        private void BindWbsDeliverables()
        {
            try
            {
                // Loads the project-scope deliverables and puts the placeholder at index 0, so a
                // fresh selection shows "--Select--" with value "-1".
                wbs.deliverableDataTable wbsdt = _managerClass.Wbs_Manager.GetDeliverableTable(ScopeItemSource.ProjectScopeDeliverables);
                var row = wbsdt.NewdeliverableRow();
                row.name = "--Select--";
                row.id = "-1";
                wbsdt.Rows.InsertAt(row, 0);

                // The combo shows each deliverable's name and returns its id as SelectedValue.
                this.cmbWBSDel.DataSource = wbsdt;
                this.cmbWBSDel.DisplayMember = "name";
                this.cmbWBSDel.ValueMember = "id";
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion

        #region Details Panel : Adhoc Library Deliverables
        /// <summary>
        /// To populate the adhoc library deliverables
        /// </summary>
        private void BindAdhocLibraryDeliverables()
        {
            try
            {
                // Same placeholder pattern as the WBS deliverables, using the ad hoc library
                // deliverable source.
                wbs.deliverableDataTable wbsdt = _managerClass.Wbs_Manager.GetDeliverableTable(ScopeItemSource.AdhocLibraryDeliverables);
                var row = wbsdt.NewdeliverableRow();
                row.name = "--Select--";
                row.id = "-1";
                wbsdt.Rows.InsertAt(row, 0);

                this.cmbAdhocDel.DataSource = wbsdt;
                this.cmbAdhocDel.DisplayMember = "name";
                this.cmbAdhocDel.ValueMember = "id";
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion

        #region Details Panel : Adhoc Library Sub Tasks
        private void BindAdHocLibrarySubTasks()
        {
            try
            {
                // Loads the ad hoc library subtasks and adds the "--Select--" / "-1" placeholder
                // at index 0.
                wbs.subtaskDataTable wbsdt = _managerClass.Wbs_Manager.GetSubTaskTable(ScopeItemSource.AdhocLibarySubTask);
                var row = wbsdt.NewsubtaskRow();
                row.name = "--Select--";
                row.id = "-1";
                wbsdt.Rows.InsertAt(row, 0);

                cmbAdhocSubTask.DataSource = wbsdt;
                cmbAdhocSubTask.DisplayMember = "name";
                cmbAdhocSubTask.ValueMember = "id";

            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion

        #region Details Panel : WBS Sub Tasks

        private void BindWbsSubTasks()
        {
            try
            {
                // Project-scope subtasks for cmbWBSSubTask. The placeholder also sets group to
                // "--Select--", which the other pick lists do not do.
                wbs.subtaskDataTable wbsdt = _managerClass.Wbs_Manager.GetSubTaskTable(ScopeItemSource.ProjectScopeSubTask);
                var row = wbsdt.NewsubtaskRow();
                row.name = "--Select--";
                row.group = "--Select--";
                row.id = "-1";
                wbsdt.Rows.InsertAt(row, 0);
                cmbWBSSubTask.DataSource = wbsdt;
                cmbWBSSubTask.DisplayMember = "name";
                cmbWBSSubTask.ValueMember = "id";
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion

        #region Details panle : Category
        private void BindWbsCategory()
        {
            try
            {
                DataTable dt = null;
                // Makes a distinct copy of group, task_id and task_index from the scope subtasks'
                // default view. Example: three subtasks in group "Design" under one task and index
                // collapse to a single row, so each category appears once.
                dt = _managerClass.Project_Scope_Manager.scopeSubTasks.DefaultView.ToTable(true, new string[] { "group", "task_id", "task_index" });

                DataRow drt = dt.NewRow();
                // Column names are read from the typed subtask table, so they match the columns of
                // the distinct copy.
                drt[_managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName] = "--Select--";
                drt[_managerClass.Project_Scope_Manager.scopeSubTasks.task_IdColumn.ColumnName] = "-1";
                dt.Rows.InsertAt(drt, 0);
                this.cmbCategory.DataSource = dt;
                // The combo shows the group name and returns the task id as its value; the
                // placeholder returns "-1".
                this.cmbCategory.DisplayMember = _managerClass.Project_Scope_Manager.scopeSubTasks.groupColumn.ColumnName;
                this.cmbCategory.ValueMember = _managerClass.Project_Scope_Manager.scopeSubTasks.task_IdColumn.ColumnName;
                this.cmbCategory.BindingContext.Contains(dt, "task_index");
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion

        #region Resources
        private void BindResources()
        {
            try
            {
                new SeedDataSet();
                // The manager's ResourceDt property is set to null and then read back on the next
                // line.
                _managerClass.Project_Scope_Manager.ResourceDt = null;

                DataTable dtbl = _managerClass.Project_Scope_Manager.ResourceDt;

                // The combo is bound only when rows come back. With none, cmbResourceType keeps
                // whatever data source it had before.
                if (dtbl != null && dtbl.Rows.Count > 0)
                {
                    // The new row is cast to the typed resource-type row, so ResourceDt must be a
                    // SeedDataSet resource-type table. Any other table raises a cast exception,
                    // which is rethrown to the caller.
                    SeedDataSet.resourcetypeRow dr = (SeedDataSet.resourcetypeRow)dtbl.NewRow();
                    dr.id = "-1";
                    dr.abrreviation = "--Select--";
                    // The placeholder fills isactive with "1" along with its id and abbreviation.
                    dr.isactive = "1";
                    dtbl.Rows.InsertAt(dr, 0);


                    // The combo shows the abbreviation and returns the id; the placeholder returns
                    // "-1".
                    this.cmbResourceType.DataSource = dtbl;
                    this.cmbResourceType.DisplayMember = "abrreviation";
                    this.cmbResourceType.ValueMember = "id";
                }
            }
            catch (Exception objException)
            {
                throw objException;
            }
        }
        #endregion
        #endregion
	}
}
