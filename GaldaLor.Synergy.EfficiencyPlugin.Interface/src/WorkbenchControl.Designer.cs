namespace GaldaLor.Synergy.EfficiencyPlugin.Interface
{
	partial class WorkbenchControl
	{
		private System.ComponentModel.IContainer components = null;

		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(WorkbenchControl));
			this.tabWorkbench = new Syncfusion.Windows.Forms.Tools.TabControlAdv();
			this.tabSolutionOptions = new Syncfusion.Windows.Forms.Tools.TabPageAdv();
			this.solutionOptionsEditPanel1 = new SolutionOptionsEditPanel();
			this.tabUseCase = new Syncfusion.Windows.Forms.Tools.TabPageAdv();
			this.useCasesPanel1 = new UseCaseWorkbenchPanel();
			this.tabPools = new Syncfusion.Windows.Forms.Tools.TabPageAdv();
			this.poolsSitesPanel1 = new PoolsSitesWorkbenchPanel();
			this.tabGraphs = new Syncfusion.Windows.Forms.Tools.TabPageAdv();
			this.graphs1 = new GraphsWorkbenchPanel();
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.contextMenuSites = new System.Windows.Forms.ContextMenu();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.menuItem4 = new System.Windows.Forms.MenuItem();
			this.menuItem5 = new System.Windows.Forms.MenuItem();
			this.contextMenuUseCases = new System.Windows.Forms.ContextMenu();
			this.menuItem6 = new System.Windows.Forms.MenuItem();
			this.menuItem7 = new System.Windows.Forms.MenuItem();
			this.menuItem8 = new System.Windows.Forms.MenuItem();
			this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			this.buttonBar1 = new ICreate.Controls.Bars.ButtonBar();
			this.buttonBarSeparator1 = new ICreate.Controls.Bars.ButtonBarSeparator();
			this.buttonWizard = new ICreate.Controls.Bars.ButtonBarButton();
			this.buttonLoadData = new ICreate.Controls.Bars.ButtonBarButton();
			this.buttonSaveData = new ICreate.Controls.Bars.ButtonBarButton();
			this.buttonExportToFile = new ICreate.Controls.Bars.ButtonBarButton();
			this.SaveAs = new ICreate.Controls.Bars.ButtonBarButton();
			((System.ComponentModel.ISupportInitialize)(this.tabWorkbench)).BeginInit();
			this.tabWorkbench.SuspendLayout();
			this.tabSolutionOptions.SuspendLayout();
			this.tabUseCase.SuspendLayout();
			this.tabPools.SuspendLayout();
			this.tabGraphs.SuspendLayout();
			this.tableLayoutPanel1.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.buttonBar1)).BeginInit();
			this.SuspendLayout();
			// 
			// tabWorkbench
			// 
			this.tabWorkbench.Controls.Add(this.tabSolutionOptions);
			this.tabWorkbench.Controls.Add(this.tabUseCase);
			this.tabWorkbench.Controls.Add(this.tabPools);
			this.tabWorkbench.Controls.Add(this.tabGraphs);
			resources.ApplyResources(this.tabWorkbench, "tabWorkbench");
			this.tabWorkbench.ImageList = this.imageList1;
			this.tabWorkbench.Name = "tabWorkbench";
			// 
			// tabSolutionOptions
			// 
			this.tabSolutionOptions.Controls.Add(this.solutionOptionsEditPanel1);
			resources.ApplyResources(this.tabSolutionOptions, "tabSolutionOptions");
			this.tabSolutionOptions.Name = "tabSolutionOptions";
			this.tabSolutionOptions.ThemesEnabled = false;
			// 
			// solutionOptionsEditPanel1
			// 
			resources.ApplyResources(this.solutionOptionsEditPanel1, "solutionOptionsEditPanel1");
			this.solutionOptionsEditPanel1.Name = "solutionOptionsEditPanel1";
			this.solutionOptionsEditPanel1.Options = null;
			// 
			// tabUseCase
			// 
			this.tabUseCase.Controls.Add(this.useCasesPanel1);
			resources.ApplyResources(this.tabUseCase, "tabUseCase");
			this.tabUseCase.Name = "tabUseCase";
			this.tabUseCase.ThemesEnabled = false;
			// 
			// useCasesPanel1
			// 
			resources.ApplyResources(this.useCasesPanel1, "useCasesPanel1");
			this.useCasesPanel1.Name = "useCasesPanel1";
			// 
			// tabPools
			// 
			this.tabPools.Controls.Add(this.poolsSitesPanel1);
			resources.ApplyResources(this.tabPools, "tabPools");
			this.tabPools.Name = "tabPools";
			this.tabPools.ThemesEnabled = false;
			// 
			// poolsSitesPanel1
			// 
			resources.ApplyResources(this.poolsSitesPanel1, "poolsSitesPanel1");
			this.poolsSitesPanel1.Name = "poolsSitesPanel1";
			// 
			// tabGraphs
			// 
			this.tabGraphs.Controls.Add(this.graphs1);
			resources.ApplyResources(this.tabGraphs, "tabGraphs");
			this.tabGraphs.Name = "tabGraphs";
			this.tabGraphs.ThemesEnabled = false;
			// 
			// graphs1
			// 
			resources.ApplyResources(this.graphs1, "graphs1");
			this.graphs1.Name = "graphs1";
			// 
			// imageList1
			// 
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			this.imageList1.Images.SetKeyName(0, "deployments.gif");
			this.imageList1.Images.SetKeyName(1, "statistics.gif");
			this.imageList1.Images.SetKeyName(2, "edit.gif");
			this.imageList1.Images.SetKeyName(3, "refresh.gif");
			// 
			// contextMenuSites
			// 
			this.contextMenuSites.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
			this.menuItem1,
			this.menuItem4,
			this.menuItem5});
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 0;
			this.menuItem1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
			this.menuItem2,
			this.menuItem3});
			resources.ApplyResources(this.menuItem1, "menuItem1");
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 0;
			resources.ApplyResources(this.menuItem2, "menuItem2");
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 1;
			resources.ApplyResources(this.menuItem3, "menuItem3");
			// 
			// menuItem4
			// 
			this.menuItem4.Index = 1;
			resources.ApplyResources(this.menuItem4, "menuItem4");
			// 
			// menuItem5
			// 
			this.menuItem5.Index = 2;
			resources.ApplyResources(this.menuItem5, "menuItem5");
			// 
			// contextMenuUseCases
			// 
			this.contextMenuUseCases.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
			this.menuItem6,
			this.menuItem7,
			this.menuItem8});
			// 
			// menuItem6
			// 
			this.menuItem6.Index = 0;
			resources.ApplyResources(this.menuItem6, "menuItem6");
			// 
			// menuItem7
			// 
			this.menuItem7.Index = 1;
			resources.ApplyResources(this.menuItem7, "menuItem7");
			// 
			// menuItem8
			// 
			this.menuItem8.Index = 2;
			resources.ApplyResources(this.menuItem8, "menuItem8");
			// 
			// tableLayoutPanel1
			// 
			resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
			this.tableLayoutPanel1.Controls.Add(this.buttonBar1, 0, 1);
			this.tableLayoutPanel1.Controls.Add(this.tabWorkbench, 0, 0);
			this.tableLayoutPanel1.Name = "tableLayoutPanel1";
			// 
			// buttonBar1
			// 
			resources.ApplyResources(this.buttonBar1, "buttonBar1");
			this.buttonBar1.ForeColor = System.Drawing.SystemColors.ControlText;
			this.buttonBar1.Name = "buttonBar1";
			this.buttonBar1.NumberOfDesignTimeItems = 6;
			// 
			// buttonBarSeparator1
			// 
			this.buttonBarSeparator1.Index = 1;
			this.buttonBarSeparator1.Name = "buttonBarSeparator1";
			this.buttonBarSeparator1.Parent = this.buttonBar1;
			this.buttonBarSeparator1.Tag = null;
			// 
			// buttonWizard
			// 
			this.buttonWizard.Image = Properties.Resources.wizard_24;
			this.buttonWizard.Index = 0;
			this.buttonWizard.MenuText = "buttonBarButton1";
			this.buttonWizard.Name = "buttonWizard";
			this.buttonWizard.Parent = this.buttonBar1;
			this.buttonWizard.Tag = null;
			this.buttonWizard.Text = "Add New Use Case";
			this.buttonWizard.Click += new System.EventHandler(this.ButtonWizard_Click);
			// 
			// buttonLoadData
			// 
			this.buttonLoadData.Enabled = false;
			this.buttonLoadData.Image = Properties.Resources.column_chart_up_24;
			this.buttonLoadData.Index = 2;
			this.buttonLoadData.MenuText = "buttonBarButton2";
			this.buttonLoadData.Name = "buttonLoadData";
			this.buttonLoadData.Parent = this.buttonBar1;
			this.buttonLoadData.Tag = null;
			this.buttonLoadData.Text = "Load Data";
			// 
			// buttonSaveData
			// 
			this.buttonSaveData.Image = Properties.Resources.column_chart_save_24;
			this.buttonSaveData.Index = 3;
			this.buttonSaveData.MenuText = "Save";
			this.buttonSaveData.Name = "buttonSaveData";
			this.buttonSaveData.Parent = this.buttonBar1;
			this.buttonSaveData.Tag = null;
			this.buttonSaveData.Text = "Save";
			this.buttonSaveData.Visible = false;
			this.buttonSaveData.Click += new System.EventHandler(this.ButtonSaveData_Click);
			// 
			// buttonExportToFile
			// 
			this.buttonExportToFile.Image = Properties.Resources.column_chart_level_24;
			this.buttonExportToFile.Index = 5;
			this.buttonExportToFile.MenuText = "buttonBarButton1";
			this.buttonExportToFile.Name = "buttonExportToFile";
			this.buttonExportToFile.Parent = this.buttonBar1;
			this.buttonExportToFile.Tag = null;
			this.buttonExportToFile.Text = "Export to File";
			this.buttonExportToFile.Click += new System.EventHandler(this.ButtonExportToFile_Click);
			// 
			// SaveAs
			// 
			this.SaveAs.Image = Properties.Resources.column_chart_save_24;
			this.SaveAs.Index = 4;
			this.SaveAs.MenuText = "Save As";
			this.SaveAs.Name = "SaveAs";
			this.SaveAs.Parent = this.buttonBar1;
			this.SaveAs.Tag = null;
			this.SaveAs.Text = "Save As";
			this.SaveAs.Visible = false;
			this.SaveAs.Click += new System.EventHandler(this.SaveAs_Click);
			// 
			// WorkbenchControl
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.tableLayoutPanel1);
			this.Name = "WorkbenchControl";
			((System.ComponentModel.ISupportInitialize)(this.tabWorkbench)).EndInit();
			this.tabWorkbench.ResumeLayout(false);
			this.tabSolutionOptions.ResumeLayout(false);
			this.tabUseCase.ResumeLayout(false);
			this.tabPools.ResumeLayout(false);
			this.tabGraphs.ResumeLayout(false);
			this.tableLayoutPanel1.ResumeLayout(false);
			((System.ComponentModel.ISupportInitialize)(this.buttonBar1)).EndInit();
			this.ResumeLayout(false);
		}

		private Syncfusion.Windows.Forms.Tools.TabControlAdv tabWorkbench;
		private Syncfusion.Windows.Forms.Tools.TabPageAdv tabUseCase;
		private Syncfusion.Windows.Forms.Tools.TabPageAdv tabPools;
		private Syncfusion.Windows.Forms.Tools.TabPageAdv tabGraphs;
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.ContextMenu contextMenuSites;
		private System.Windows.Forms.ContextMenu contextMenuUseCases;
		private System.Windows.Forms.MenuItem menuItem1;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem4;
		private System.Windows.Forms.MenuItem menuItem5;
		private System.Windows.Forms.MenuItem menuItem6;
		private System.Windows.Forms.MenuItem menuItem7;
		private System.Windows.Forms.MenuItem menuItem8;
		private UseCaseWorkbenchPanel useCasesPanel1;
		private PoolsSitesWorkbenchPanel poolsSitesPanel1;
		private GraphsWorkbenchPanel graphs1;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
		private ICreate.Controls.Bars.ButtonBar buttonBar1;
		private ICreate.Controls.Bars.ButtonBarButton buttonWizard;
		private ICreate.Controls.Bars.ButtonBarSeparator buttonBarSeparator1;
		private ICreate.Controls.Bars.ButtonBarButton buttonLoadData;
		private ICreate.Controls.Bars.ButtonBarButton buttonSaveData;
		private ICreate.Controls.Bars.ButtonBarButton buttonExportToFile;
		private Syncfusion.Windows.Forms.Tools.TabPageAdv tabSolutionOptions;
		private SolutionOptionsEditPanel solutionOptionsEditPanel1;
		private ICreate.Controls.Bars.ButtonBarButton SaveAs;
	}
}
