using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.ComponentModel;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

using System.Drawing;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs;
using GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs.Controls;
using System.Resources;
using GaldaLor.Synergy.EfficiencyPlugin;
using Syncfusion.Windows.Forms.Tools.MultiColumnTreeView;
using Syncfusion.Windows.Forms;
using Syncfusion.Windows.Forms.Tools;
using Syncfusion.Drawing;




namespace GaldaLor.Synergy.EfficiencyPlugin.Interface 
{
    public class PoolsSitesWorkbenchPanel : UserControl
    {
        private TableLayoutPanel tableLayoutPanel1;
        private TableLayoutPanel tableLayoutPanel2;
        private Panel panel1;
        private RadioButton radioUseCase;
        private RadioButton radioSite;
        private Label label1;
        private MultiColumnTreeView treePoolsBySite;
        private Panel panel2;
        private MultiColumnTreeView treePoolsByUseCase;
        private Panel panel3;
        private ImageList imageList1;
        private ContextMenuStripEx contextMenuStripUseCase;
        private ToolStripMenuItem renameToolStripMenuItem;
        private ToolStripMenuItem assignUseCaseToolStripMenuItem;
        private ToolStripMenuItem deleteToolStripMenuItem;
        private ContextMenuStripEx contextMenuStripSites;
        private ToolStripMenuItem addToolStripMenuItem;
        private ToolStripMenuItem newSiteToolStripMenuItem;
        private ToolStripMenuItem newStoragePoolToolStripMenuItem;
        private ToolStripMenuItem assignUseCaseToolStripMenuItem1;
        private ToolStripMenuItem renameToolStripMenuItem1;
        private ToolStripMenuItem deleteToolStripMenuItem1;
        private PlatformSelectionControl PlatformSelector;
        public PlatformSelectionControl PlatformSelectorControl
        {
            get
            {
                return this.PlatformSelector;
            }
        }

        #region fields
        private EfficiencyEngine efficiencyEngine;
        private ResultsForYearForVendor currentResults;
        private IContainer components;
        #endregion
        #region properties
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public EfficiencyEngine EfficiencyEngine
        {
            get { return this.efficiencyEngine; }
            set
            {
                this.efficiencyEngine = value;
                this.efficiencyEngine.PropertyChanged += new System.ComponentModel.PropertyChangedEventHandler(EfficiencyEngine_PropertyChanged);

                this.GetNewResults();

                this.PlatformSelector.PlatformModelRequested += new EventHandler<EventArgs>(PlatformSelector_PlatformModelRequested);
                this.PlatformSelector.EfficiencyEngine = value;
                this.PlatformSelector.PopulatePlatformRequest();
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public ResultsForYearForVendor CurrentResults
        {
            get { return this.currentResults; }
            set
            {
                this.currentResults = value;
                if (this.currentResults != null)
                {
                    this.RefreshPanels();
                }
            }
        }
        #endregion
        #region constructors
        public PoolsSitesWorkbenchPanel()
        {
            InitializeComponent();
            this.InitializeViewSelection();
        }
        #endregion

        public void RefreshPanels()
        {
            this.SuspendLayout();
            this.LoadPoolsByUseCaseTreeNodes();
            this.LoadPoolsBySiteTreeNodes();
            this.ResumeLayout();
        }

        #region fetch results
        private void GetNewResults()
        {
            this.CurrentResults = this.EfficiencyEngine.GetResultsForYearForGaldaLor(0);
        }
        void EfficiencyEngine_PropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
            this.PlatformSelector.EfficiencyEngine = this.EfficiencyEngine;
            if (e.PropertyName == "Results")
            {
                this.GetNewResults();
            }
        }
        void PlatformSelector_PlatformModelRequested(object sender, EventArgs e)
        {
            this.EfficiencyEngine.PlatformModelRequests.Clear();
            this.EfficiencyEngine.PlatformModelRequests.Add(this.PlatformSelector.MakePlatformModelRequest());
            this.EfficiencyEngine.InvalidateResults();
            this.GetNewResults();
        }
        #endregion


        #region loading trees
        private void LoadPoolsByUseCaseTreeNodes()
        {
            ((ISupportInitialize)this.treePoolsByUseCase).BeginInit();
            this.treePoolsByUseCase.Nodes.Clear();

            List<TreeNodeAdv> allnodes = new List<TreeNodeAdv>();
            
            Dictionary<IUseCase, List<CompositeMedia>> workloadMedia = new Dictionary<IUseCase, List<CompositeMedia>>();
            foreach( Site site in this.CurrentResults.Sites)
            {
                foreach(StoragePool pool in site.StoragePools)
                {
                    foreach(DerivedMediaRequirement composition in pool.DerivedMediaRequirements)
                    {
                        CompositeMedia compositeMedia = new CompositeMedia(site, pool, composition);
                        IUseCase useCase = compositeMedia.Media.AtomicWorkload.UseCase;
                        List<CompositeMedia> medias;
                        if(workloadMedia.ContainsKey(useCase))
                        {
                            medias = workloadMedia[useCase];
                        }
                        else
                        {
                            medias = new List<CompositeMedia>();
                        }
                        medias.Add(compositeMedia);
                        workloadMedia[useCase] = medias;
                    }
                }
            }

            {
                TreeNodeAdv useCasesRootNode = this.CreateUseCasesRootNode();
                allnodes.Add(useCasesRootNode);
                foreach (IUseCase useCase in workloadMedia.Keys)
                {
                    TreeNodeAdv useCaseNode = this.CreateUseCaseNode(useCase);
                    useCasesRootNode.Nodes.Add(useCaseNode);
                    List<CompositeMedia> media = workloadMedia[useCase];
                    foreach (CompositeMedia compositeMedia in media)
                    {
                        TreeNodeAdv poolNode = this.CreateMediaPoolNode(compositeMedia);
                        useCaseNode.Nodes.Add(poolNode);
                    }
                }
             
                treePoolsByUseCase.Nodes.AddRange(allnodes.ToArray());
                treePoolsByUseCase.ExpandAll();
                ((ISupportInitialize)this.treePoolsByUseCase).EndInit();
            }
        }

    

        private void LoadPoolsBySiteTreeNodes()
        {
            this.treePoolsBySite.Nodes.Clear();
            List<TreeNodeAdv> allnodes = new List<TreeNodeAdv>();
            ((ISupportInitialize)this.treePoolsBySite).BeginInit();
            {
                TreeNodeAdv root = this.CreateSiteRootNode();
                allnodes.Add(root);
                foreach (Site site in this.CurrentResults.Sites)
                {
                    TreeNodeAdv siteNode = this.CreateSiteNode(site);
                    root.Nodes.Add(siteNode);
                    foreach (StoragePool pool in site.StoragePools)
                    {
                        TreeNodeAdv poolNode = this.CreatePoolNode(pool);
                        siteNode.Nodes.Add(poolNode);
                        foreach (DerivedMediaRequirement composition in pool.DerivedMediaRequirements)
                        {
                            CompositeMedia compositeMedia = new CompositeMedia(site, pool, composition);
                            TreeNodeAdv mediaNode = this.CreateMediaNode(compositeMedia);
                            poolNode.Nodes.Add(mediaNode);
                        }
                    }
                }
                treePoolsBySite.Nodes.AddRange(allnodes.ToArray());
                treePoolsBySite.ExpandAll();
                ((ISupportInitialize)this.treePoolsBySite).EndInit();
            }
        }
        #endregion

        #region create Nodes

        private TreeNodeAdv CreateSiteRootNode()
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv(new TreeNodeAdvSubItem[] { nameSubItem, emptySubItem });

            nameSubItem.Text = "Sites";
            try
            {
                emptySubItem.Text = string.Empty;
            }
            catch (Exception)
            {
                emptySubItem.Text = string.Empty;
            }
            

            node.Text = "Sites";
            node.Tag = null;
            node.LeftImageIndices = new int[] { 0 };
            return node;
        }

        private TreeNodeAdv CreateUseCasesRootNode()
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv(new TreeNodeAdvSubItem[] { nameSubItem, emptySubItem });

            nameSubItem.Text = "Use Cases";
            try
            {
                emptySubItem.Text = string.Empty;
            }
            catch (Exception)
            {
                emptySubItem.Text = string.Empty;
            }
            

            node.Text = "Use Cases";
            node.Tag = null;
            node.LeftImageIndices = new int[] { 0 };
            return node;
        }

        private TreeNodeAdv CreateSiteNode(Site site)
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv(new TreeNodeAdvSubItem[] { nameSubItem, emptySubItem });

            nameSubItem.Text = site.Name;
            try
            {
                emptySubItem.Text = string.Empty;
            }
            catch (Exception)
            {
                emptySubItem.Text = string.Empty;
            }
            
            node.Text = site.Name;
            node.Tag = site;
            node.LeftImageIndices = new int[] { 1 };
            return node;
        }

        private TreeNodeAdv CreateUseCaseNode(IUseCase useCase)
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv(new TreeNodeAdvSubItem[] { nameSubItem, emptySubItem });
            nameSubItem.Text = useCase.Name;
            try
            {
                emptySubItem.Text = string.Empty;
            }
            catch (Exception)
            {
                emptySubItem.Text = string.Empty;
            }

            node.Text = useCase.Name;
            node.Tag = useCase;
            node.LeftImageIndices = new int[] { 3 };
            return node;
        }

        private TreeNodeAdv CreatePoolNode(StoragePool pool)
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem sizeSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv( new TreeNodeAdvSubItem[] { nameSubItem, sizeSubItem });
            nameSubItem.Text = pool.Name;
            sizeSubItem.Alignment = System.Drawing.StringAlignment.Far;
            try
            {
                sizeSubItem.Text = string.Format("{0:#,##0.0 TiB}", pool.CalculateTotalMediaRequirement_GiB() / 1024m);
            }
            catch (Exception)
            {
                sizeSubItem.Text = string.Empty;
            }
            

            node.Text = pool.Name;
            node.Tag = pool;
            node.LeftImageIndices = new int[] { 2 };
            return node;
        }

        private TreeNodeAdv CreateMediaNode(CompositeMedia compMedia)
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem sizeSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv( new TreeNodeAdvSubItem[] { nameSubItem, sizeSubItem, emptySubItem });

            nameSubItem.Text = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(compMedia.Media.AtomicWorkload.UseCase.Name);
            sizeSubItem.Alignment = System.Drawing.StringAlignment.Far;
            try
            {
                sizeSubItem.Text = string.Format("{0:#,##0.0 TiB}", (decimal)compMedia.Media.Size_GiB / 1024m);
            }
            catch (Exception)
            {
                sizeSubItem.Text = string.Empty;
            }
            


            node.Text = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase( compMedia.Media.AtomicWorkload.UseCase.Name);
            node.Tag = compMedia;
            node.LeftImageIndices = new int[] { 3 };
            return node;
        }

        private TreeNodeAdv CreateMediaPoolNode(CompositeMedia compMedia)
        {
            TreeNodeAdvSubItem nameSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem sizeSubItem = new TreeNodeAdvSubItem();
            TreeNodeAdvSubItem emptySubItem = new TreeNodeAdvSubItem();
            TreeNodeAdv node = new TreeNodeAdv(new TreeNodeAdvSubItem[] { nameSubItem, sizeSubItem, emptySubItem });

            nameSubItem.Text = compMedia.Pool.Name;
            sizeSubItem.Alignment = System.Drawing.StringAlignment.Far;
            try
            {
                sizeSubItem.Text = string.Format("{0:#,##0.0 TiB}", (decimal)compMedia.Media.Size_GiB / 1024m);
            }
            catch (Exception)
            {
                sizeSubItem.Text = string.Empty;
            }


            node.Text = compMedia.Pool.Name;
            node.Tag = compMedia;
            node.LeftImageIndices = new int[] {2 };
            return node;
        }
        #endregion



        #region panel changes
        private void InitializeViewSelection()
        {
            if (this.radioSite.Checked)
            {
                this.ShowPoolsBySite();
                return;
            }
            if(this.radioUseCase.Checked)
            {
                this.ShowPoolsByUseCase();
                return;
            }
            this.radioSite.Checked = true;
        }

        private void ShowPoolsBySite()
        {
            this.treePoolsByUseCase.Visible = false;
            this.treePoolsBySite.Dock = DockStyle.Fill;
            this.treePoolsBySite.SelectedNode = null;
            this.treePoolsBySite.Visible = true;
            this.ShowDescriptionPanel();
        }

        private void ShowPoolsByUseCase()
        {
            this.treePoolsBySite.Visible = false;
            this.treePoolsByUseCase.Dock = DockStyle.Fill;
            this.treePoolsByUseCase.SelectedNode = null;
            this.treePoolsByUseCase.Visible = true;
            this.ShowDescriptionPanel();
        }

        private void ShowDescriptionPanel()
        {
            this.ShowSummaryControl(new PoolDescriptionPanel());
        }

        #region specialized summary panel creation
        private void ShowSummaryControl(Site site)
        {
            this.ShowSummaryControl(this.GetSummaryControlForSite(site));
        }

        private void ShowSummaryControl(StoragePool pool)
        {
            this.ShowSummaryControl(this.GetSummaryControlForStoragePool(pool));
        }

        private void ShowSummaryControl(DerivedMediaRequirement media)
        {
            this.ShowSummaryControl(this.GetSummaryControlForMedia(media));
        }

        private void ShowSummaryControlForEverything()
        {
            this.ShowSummaryControl(this.GetSummaryControlForEverything());
        }

        private void ShowSummaryControl(Control control)
        {
            if (control != null)
            {
                this.panel3.SuspendLayout();
                Control[] previous = this.panel3.Controls.Cast<Control>().ToArray();
                this.panel3.Controls.Clear();
                foreach (Control old in previous)
                {
                    old.Dispose();
                }
                this.panel3.Controls.Add(control);
                control.Dock = DockStyle.Fill;
                this.panel3.ResumeLayout();
            }
        }

        private UserControlConsumingEfficiencyEngine GetSummaryControlForSite(Site site)
        {
            if (site == null)
            {
                return null;
            }
            return null;
        }

        private UserControlConsumingEfficiencyEngine GetSummaryControlForStoragePool(StoragePool pool)
        {
            if (pool == null)
            {
                return null;
            }
            return null;
        }

        private UserControlConsumingEfficiencyEngine GetSummaryControlForMedia(DerivedMediaRequirement media)
        {
            if (media != null)
            {
                Logic.Reports.Specific.FourYearUseCaseGrowthForSiteBasis part = new Logic.Reports.Specific.FourYearUseCaseGrowthForSiteBasis();
                part.SiteBasis = media.SiteBasis;
                part.UseCase = media.AtomicWorkload.UseCase;

                return new Workbench.Graphs.Controls.SeriesFactoryChartControl(part )
                {  EfficiencyEngine = this.EfficiencyEngine };
            }
            return null;
        }

        private Control GetSummaryControlForEverything()
        {
            return new Workbench.Pools_and_Sites.Controls.SolutionDisplayPanel() { EfficiencyEngine = this.EfficiencyEngine };
        }
        #endregion
        #endregion



        #region events
        private void radioSite_CheckedChanged(object sender, EventArgs e)
        {
            this.ShowPoolsBySite();
        }

        private void radioUseCase_CheckedChanged(object sender, EventArgs e)
        {
            this.ShowPoolsByUseCase();
        }

        private void treePoolsByUseCase_MouseClick(object sender, MouseEventArgs e)
        {
        }

        private void treePoolsBySite_MouseClick(object sender, MouseEventArgs e)
        {
        }

        private void treePoolsBySite_AfterSelect(object sender, EventArgs e)
        {
            TreeNodeAdv node = this.treePoolsBySite.SelectedNode;
            if (node == null)
            {
                this.ShowDescriptionPanel();
                return;
            }
            if (node.Tag is Site)
            {
                this.ShowSummaryControl((node.Tag as Site));
                return;
            }
            if (node.Tag is StoragePool)
            {
                this.ShowSummaryControl((node.Tag as StoragePool));
                return;
            }
            if (node.Tag is CompositeMedia)
            {
                CompositeMedia compMedia = (CompositeMedia)node.Tag;
                DerivedMediaRequirement media = (compMedia).Media;
                this.ShowSummaryControl(media);
                return;
            }
            if (node.Tag == null)
            {
                this.ShowSummaryControlForEverything();
                return;
            }
        }

        private void treePoolsByUseCase_AfterSelect(object sender, EventArgs e)
        {
            TreeNodeAdv node = this.treePoolsByUseCase.SelectedNode;
            if (node == null)
            {
                this.ShowDescriptionPanel();
                return;
            }
            if (node.Tag is CompositeMedia)
            {
                CompositeMedia compMedia = (CompositeMedia)node.Tag;
                DerivedMediaRequirement media = (compMedia).Media;
                this.ShowSummaryControl(media);
                return;
            }
            this.ShowDescriptionPanel();
        }

        private void treePoolsBySite_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)27)
            {
                this.treePoolsBySite.SelectedNode = null;
                this.ShowDescriptionPanel();
            }
        }

        private void treePoolsByUseCase_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (e.KeyChar == (char)27)
            {
                this.treePoolsByUseCase.SelectedNode = null;
                this.ShowDescriptionPanel();
            }
        }

        private void PoolsSitesWorkbenchPanel_Load(object sender, EventArgs e)
        {
            this.ShowSummaryControl(this.GetSummaryControlForEverything());
        }
        #endregion

        #region dispose

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.efficiencyEngine != null)
                {
                    this.efficiencyEngine.PropertyChanged -= new System.ComponentModel.PropertyChangedEventHandler(EfficiencyEngine_PropertyChanged);
                }

                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        #endregion


        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PoolsSitesWorkbenchPanel));
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvStyleInfo treeNodeAdvStyleInfo1 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvSubItemStyleInfo treeNodeAdvSubItemStyleInfo1 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvSubItemStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdvStyleInfo treeColumnAdvStyleInfo1 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdvStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv treeColumnAdv1 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv treeColumnAdv2 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvStyleInfo treeNodeAdvStyleInfo2 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvSubItemStyleInfo treeNodeAdvSubItemStyleInfo2 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeNodeAdvSubItemStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdvStyleInfo treeColumnAdvStyleInfo2 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdvStyleInfo();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv treeColumnAdv3 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv();
            Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv treeColumnAdv4 = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.tableLayoutPanel2 = new System.Windows.Forms.TableLayoutPanel();
            this.panel2 = new System.Windows.Forms.Panel();
            this.treePoolsByUseCase = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.MultiColumnTreeView();
            this.imageList1 = new System.Windows.Forms.ImageList(this.components);
            this.treePoolsBySite = new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.MultiColumnTreeView();
            this.panel1 = new System.Windows.Forms.Panel();
            this.radioUseCase = new System.Windows.Forms.RadioButton();
            this.radioSite = new System.Windows.Forms.RadioButton();
            this.label1 = new System.Windows.Forms.Label();
            this.PlatformSelector = new GaldaLor.Synergy.EfficiencyPlugin.Interface.PlatformSelectionControl();
            this.panel3 = new System.Windows.Forms.Panel();
            this.contextMenuStripUseCase = new Syncfusion.Windows.Forms.Tools.ContextMenuStripEx();
            this.renameToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.deleteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.assignUseCaseToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.contextMenuStripSites = new Syncfusion.Windows.Forms.Tools.ContextMenuStripEx();
            this.addToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.newSiteToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.newStoragePoolToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.assignUseCaseToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.renameToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.deleteToolStripMenuItem1 = new System.Windows.Forms.ToolStripMenuItem();
            this.tableLayoutPanel1.SuspendLayout();
            this.tableLayoutPanel2.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.treePoolsByUseCase)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.treePoolsBySite)).BeginInit();
            this.panel1.SuspendLayout();
            this.contextMenuStripUseCase.SuspendLayout();
            this.contextMenuStripSites.SuspendLayout();
            this.SuspendLayout();
            // 
            // tableLayoutPanel1
            // 
            resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
            this.tableLayoutPanel1.Controls.Add(this.tableLayoutPanel2, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.panel3, 1, 0);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            // 
            // tableLayoutPanel2
            // 
            resources.ApplyResources(this.tableLayoutPanel2, "tableLayoutPanel2");
            this.tableLayoutPanel2.Controls.Add(this.panel2, 0, 2);
            this.tableLayoutPanel2.Controls.Add(this.panel1, 0, 1);
            this.tableLayoutPanel2.Controls.Add(this.PlatformSelector, 0, 0);
            this.tableLayoutPanel2.Name = "tableLayoutPanel2";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.treePoolsByUseCase);
            this.panel2.Controls.Add(this.treePoolsBySite);
            resources.ApplyResources(this.panel2, "panel2");
            this.panel2.Name = "panel2";
            // 
            // treePoolsByUseCase
            // 
            this.treePoolsByUseCase.AccelerateScrolling = Syncfusion.Windows.Forms.AccelerateScrollingBehavior.ExponentialScroll;
            this.treePoolsByUseCase.AutoAdjustMultiLineHeight = true;
            this.treePoolsByUseCase.BaseStylePairs.AddRange(new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair[] {
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard", treeNodeAdvStyleInfo1),
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard - SubItem", treeNodeAdvSubItemStyleInfo1),
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard - Column", treeColumnAdvStyleInfo1)});
            treeColumnAdv1.Font = ((System.Drawing.Font)(new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)))));
            treeColumnAdv1.Highlighted = false;
            treeColumnAdv1.Width = 240;
            treeColumnAdv2.Font = ((System.Drawing.Font)(new System.Drawing.Font("Arial", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)))));
            treeColumnAdv2.Highlighted = false;
            resources.ApplyResources(treeColumnAdv2, "treeColumnAdv2");
            treeColumnAdv2.Width = 90;
            this.treePoolsByUseCase.Columns.AddRange(new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv[] {
            treeColumnAdv1,
            treeColumnAdv2});
            this.treePoolsByUseCase.ColumnsHeaderBackground = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control);
            resources.ApplyResources(this.treePoolsByUseCase, "treePoolsByUseCase");
            this.treePoolsByUseCase.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treePoolsByUseCase.HelpTextControl.Location = ((System.Drawing.Point)(resources.GetObject("treePoolsByUseCase.HelpTextControl.Location")));
            this.treePoolsByUseCase.HelpTextControl.Name = "m_helpText";
            this.treePoolsByUseCase.HelpTextControl.Size = ((System.Drawing.Size)(resources.GetObject("treePoolsByUseCase.HelpTextControl.Size")));
            this.treePoolsByUseCase.HelpTextControl.TabIndex = ((int)(resources.GetObject("treePoolsByUseCase.HelpTextControl.TabIndex")));
            this.treePoolsByUseCase.HelpTextControl.Text = resources.GetString("treePoolsByUseCase.HelpTextControl.Text");
            this.treePoolsByUseCase.LeftImageList = this.imageList1;
            this.treePoolsByUseCase.Name = "treePoolsByUseCase";
            this.treePoolsByUseCase.ToolTipControl.BackColor = System.Drawing.SystemColors.Info;
            this.treePoolsByUseCase.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treePoolsByUseCase.ToolTipControl.Location = ((System.Drawing.Point)(resources.GetObject("treePoolsByUseCase.ToolTipControl.Location")));
            this.treePoolsByUseCase.ToolTipControl.Name = "m_toolTip";
            this.treePoolsByUseCase.ToolTipControl.Size = ((System.Drawing.Size)(resources.GetObject("treePoolsByUseCase.ToolTipControl.Size")));
            this.treePoolsByUseCase.ToolTipControl.TabIndex = ((int)(resources.GetObject("treePoolsByUseCase.ToolTipControl.TabIndex")));
            this.treePoolsByUseCase.ToolTipControl.Text = resources.GetString("treePoolsByUseCase.ToolTipControl.Text");
            this.treePoolsByUseCase.AfterSelect += new System.EventHandler(this.treePoolsByUseCase_AfterSelect);
            this.treePoolsByUseCase.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.treePoolsByUseCase_KeyPress);
            this.treePoolsByUseCase.MouseClick += new System.Windows.Forms.MouseEventHandler(this.treePoolsByUseCase_MouseClick);
            // 
            // imageList1
            // 
            this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
            this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
            this.imageList1.Images.SetKeyName(0, "column_chart_16.png");
            this.imageList1.Images.SetKeyName(1, "deployments.gif");
            this.imageList1.Images.SetKeyName(2, "statistics.gif");
            this.imageList1.Images.SetKeyName(3, "edit.gif");
            // 
            // treePoolsBySite
            // 
            this.treePoolsBySite.AutoAdjustMultiLineHeight = true;
            this.treePoolsBySite.BaseStylePairs.AddRange(new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair[] {
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard", treeNodeAdvStyleInfo2),
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard - SubItem", treeNodeAdvSubItemStyleInfo2),
            new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.StyleNamePair("Standard - Column", treeColumnAdvStyleInfo2)});
            treeColumnAdv3.Font = ((System.Drawing.Font)(new System.Drawing.Font("Arial", 9F)));
            treeColumnAdv3.Highlighted = false;
            resources.ApplyResources(treeColumnAdv3, "treeColumnAdv3");
            treeColumnAdv3.Width = 240;
            treeColumnAdv4.Font = ((System.Drawing.Font)(new System.Drawing.Font("Arial", 9F)));
            treeColumnAdv4.Highlighted = false;
            resources.ApplyResources(treeColumnAdv4, "treeColumnAdv4");
            treeColumnAdv4.Width = 90;
            this.treePoolsBySite.Columns.AddRange(new Syncfusion.Windows.Forms.Tools.MultiColumnTreeView.TreeColumnAdv[] {
            treeColumnAdv3,
            treeColumnAdv4});
            this.treePoolsBySite.ColumnsHeaderBackground = new Syncfusion.Drawing.BrushInfo(System.Drawing.SystemColors.Control);
            resources.ApplyResources(this.treePoolsBySite, "treePoolsBySite");
            this.treePoolsBySite.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treePoolsBySite.HelpTextControl.Location = ((System.Drawing.Point)(resources.GetObject("treePoolsBySite.HelpTextControl.Location")));
            this.treePoolsBySite.HelpTextControl.Name = "m_helpText";
            this.treePoolsBySite.HelpTextControl.Size = ((System.Drawing.Size)(resources.GetObject("treePoolsBySite.HelpTextControl.Size")));
            this.treePoolsBySite.HelpTextControl.TabIndex = ((int)(resources.GetObject("treePoolsBySite.HelpTextControl.TabIndex")));
            this.treePoolsBySite.HelpTextControl.Text = resources.GetString("treePoolsBySite.HelpTextControl.Text");
            this.treePoolsBySite.LeftImageList = this.imageList1;
            this.treePoolsBySite.Name = "treePoolsBySite";
            this.treePoolsBySite.ToolTipControl.BackColor = System.Drawing.SystemColors.Info;
            this.treePoolsBySite.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.treePoolsBySite.ToolTipControl.Location = ((System.Drawing.Point)(resources.GetObject("treePoolsBySite.ToolTipControl.Location")));
            this.treePoolsBySite.ToolTipControl.Name = "m_toolTip";
            this.treePoolsBySite.ToolTipControl.Size = ((System.Drawing.Size)(resources.GetObject("treePoolsBySite.ToolTipControl.Size")));
            this.treePoolsBySite.ToolTipControl.TabIndex = ((int)(resources.GetObject("treePoolsBySite.ToolTipControl.TabIndex")));
            this.treePoolsBySite.ToolTipControl.Text = resources.GetString("treePoolsBySite.ToolTipControl.Text");
            this.treePoolsBySite.AfterSelect += new System.EventHandler(this.treePoolsBySite_AfterSelect);
            this.treePoolsBySite.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.treePoolsBySite_KeyPress);
            this.treePoolsBySite.MouseClick += new System.Windows.Forms.MouseEventHandler(this.treePoolsBySite_MouseClick);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.radioUseCase);
            this.panel1.Controls.Add(this.radioSite);
            this.panel1.Controls.Add(this.label1);
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.Name = "panel1";
            // 
            // radioUseCase
            // 
            resources.ApplyResources(this.radioUseCase, "radioUseCase");
            this.radioUseCase.Name = "radioUseCase";
            this.radioUseCase.UseVisualStyleBackColor = true;
            this.radioUseCase.CheckedChanged += new System.EventHandler(this.radioUseCase_CheckedChanged);
            // 
            // radioSite
            // 
            resources.ApplyResources(this.radioSite, "radioSite");
            this.radioSite.Checked = true;
            this.radioSite.Name = "radioSite";
            this.radioSite.TabStop = true;
            this.radioSite.UseVisualStyleBackColor = true;
            this.radioSite.CheckedChanged += new System.EventHandler(this.radioSite_CheckedChanged);
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // PlatformSelector
            // 
            resources.ApplyResources(this.PlatformSelector, "PlatformSelector");
            this.PlatformSelector.EfficiencyEngine = null;
            this.PlatformSelector.Name = "PlatformSelector";
            // 
            // panel3
            // 
            resources.ApplyResources(this.panel3, "panel3");
            this.panel3.Name = "panel3";
            // 
            // contextMenuStripUseCase
            // 
            this.contextMenuStripUseCase.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.renameToolStripMenuItem,
            this.deleteToolStripMenuItem,
            this.assignUseCaseToolStripMenuItem});
            this.contextMenuStripUseCase.Name = "contextMenuStripWorkloads";
            resources.ApplyResources(this.contextMenuStripUseCase, "contextMenuStripUseCase");
            // 
            // renameToolStripMenuItem
            // 
            this.renameToolStripMenuItem.Name = "renameToolStripMenuItem";
            resources.ApplyResources(this.renameToolStripMenuItem, "renameToolStripMenuItem");
            // 
            // deleteToolStripMenuItem
            // 
            this.deleteToolStripMenuItem.Name = "deleteToolStripMenuItem";
            resources.ApplyResources(this.deleteToolStripMenuItem, "deleteToolStripMenuItem");
            // 
            // assignUseCaseToolStripMenuItem
            // 
            this.assignUseCaseToolStripMenuItem.Name = "assignUseCaseToolStripMenuItem";
            resources.ApplyResources(this.assignUseCaseToolStripMenuItem, "assignUseCaseToolStripMenuItem");
            // 
            // contextMenuStripSites
            // 
            this.contextMenuStripSites.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.addToolStripMenuItem,
            this.renameToolStripMenuItem1,
            this.deleteToolStripMenuItem1});
            this.contextMenuStripSites.Name = "contextMenuStripSites";
            resources.ApplyResources(this.contextMenuStripSites, "contextMenuStripSites");
            // 
            // addToolStripMenuItem
            // 
            this.addToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.newSiteToolStripMenuItem,
            this.newStoragePoolToolStripMenuItem,
            this.assignUseCaseToolStripMenuItem1});
            this.addToolStripMenuItem.Name = "addToolStripMenuItem";
            resources.ApplyResources(this.addToolStripMenuItem, "addToolStripMenuItem");
            // 
            // newSiteToolStripMenuItem
            // 
            this.newSiteToolStripMenuItem.Name = "newSiteToolStripMenuItem";
            resources.ApplyResources(this.newSiteToolStripMenuItem, "newSiteToolStripMenuItem");
            // 
            // newStoragePoolToolStripMenuItem
            // 
            this.newStoragePoolToolStripMenuItem.Name = "newStoragePoolToolStripMenuItem";
            resources.ApplyResources(this.newStoragePoolToolStripMenuItem, "newStoragePoolToolStripMenuItem");
            // 
            // assignUseCaseToolStripMenuItem1
            // 
            this.assignUseCaseToolStripMenuItem1.Name = "assignUseCaseToolStripMenuItem1";
            resources.ApplyResources(this.assignUseCaseToolStripMenuItem1, "assignUseCaseToolStripMenuItem1");
            // 
            // renameToolStripMenuItem1
            // 
            this.renameToolStripMenuItem1.Name = "renameToolStripMenuItem1";
            resources.ApplyResources(this.renameToolStripMenuItem1, "renameToolStripMenuItem1");
            // 
            // deleteToolStripMenuItem1
            // 
            this.deleteToolStripMenuItem1.Name = "deleteToolStripMenuItem1";
            resources.ApplyResources(this.deleteToolStripMenuItem1, "deleteToolStripMenuItem1");
            // 
            // PoolsSitesWorkbenchPanel
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.tableLayoutPanel1);
            this.Name = "PoolsSitesWorkbenchPanel";
            this.Load += new System.EventHandler(this.PoolsSitesWorkbenchPanel_Load);
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel2.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.treePoolsByUseCase)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.treePoolsBySite)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.contextMenuStripUseCase.ResumeLayout(false);
            this.contextMenuStripSites.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }

}
