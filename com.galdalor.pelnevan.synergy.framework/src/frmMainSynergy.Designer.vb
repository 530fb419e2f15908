<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainSynergy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainSynergy))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MyPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClosePortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SavePortfolioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SavePortfolioAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnvironmentsLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModelingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CapacityModelingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PerformanceSizingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnvironmentalModelingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PlanningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DesignersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCommandBar = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HowDoIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MessageOfTheDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdates2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TechnicalSupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutSynergyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.pnlMainWnd = New WeifenLuo.WinFormsUI.Docking.DockPanel
        Me.pnlMainWnd.Theme = New WeifenLuo.WinFormsUI.Docking.VS2005Theme()
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ReferenceToolStripMenuItem, Me.ModelingToolStripMenuItem1, Me.PlanningToolStripMenuItem, Me.DesignersToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1006, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MyPortfolioToolStripMenuItem, Me.NewPortfolioToolStripMenuItem, Me.OpenPortfolioToolStripMenuItem, Me.ClosePortfolioToolStripMenuItem, Me.SavePortfolioToolStripMenuItem1, Me.SavePortfolioAsToolStripMenuItem, Me.RecentToolStripMenuItem, Me.EnvironmentsLibraryToolStripMenuItem, Me.ImporterToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MyPortfolioToolStripMenuItem
        '
        Me.MyPortfolioToolStripMenuItem.Image = My.Resources.Resources.My_Portfolio_16x16
        Me.MyPortfolioToolStripMenuItem.Name = "MyPortfolioToolStripMenuItem"
        Me.MyPortfolioToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MyPortfolioToolStripMenuItem.Text = "My Portfolio (default)"
        '
        'NewPortfolioToolStripMenuItem
        '
        Me.NewPortfolioToolStripMenuItem.Image = CType(resources.GetObject("NewPortfolioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewPortfolioToolStripMenuItem.Name = "NewPortfolioToolStripMenuItem"
        Me.NewPortfolioToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.NewPortfolioToolStripMenuItem.Text = "New Portfolio"
        '
        'OpenPortfolioToolStripMenuItem
        '
        Me.OpenPortfolioToolStripMenuItem.Image = CType(resources.GetObject("OpenPortfolioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenPortfolioToolStripMenuItem.Name = "OpenPortfolioToolStripMenuItem"
        Me.OpenPortfolioToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.OpenPortfolioToolStripMenuItem.Text = "Open Portfolio"
        '
        'ClosePortfolioToolStripMenuItem
        '
        Me.ClosePortfolioToolStripMenuItem.Enabled = False
        Me.ClosePortfolioToolStripMenuItem.Image = CType(resources.GetObject("ClosePortfolioToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClosePortfolioToolStripMenuItem.Name = "ClosePortfolioToolStripMenuItem"
        Me.ClosePortfolioToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ClosePortfolioToolStripMenuItem.Text = "Close Portfolio"
        '
        'SavePortfolioToolStripMenuItem1
        '
        Me.SavePortfolioToolStripMenuItem1.Enabled = False
        Me.SavePortfolioToolStripMenuItem1.Image = CType(resources.GetObject("SavePortfolioToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SavePortfolioToolStripMenuItem1.Name = "SavePortfolioToolStripMenuItem1"
        Me.SavePortfolioToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.SavePortfolioToolStripMenuItem1.Text = "Save Portfolio"
        '
        'SavePortfolioAsToolStripMenuItem
        '
        Me.SavePortfolioAsToolStripMenuItem.Enabled = False
        Me.SavePortfolioAsToolStripMenuItem.Name = "SavePortfolioAsToolStripMenuItem"
        Me.SavePortfolioAsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SavePortfolioAsToolStripMenuItem.Text = "Save Portfolio As..."
        '
        'RecentToolStripMenuItem
        '
        Me.RecentToolStripMenuItem.Enabled = False
        Me.RecentToolStripMenuItem.Name = "RecentToolStripMenuItem"
        Me.RecentToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.RecentToolStripMenuItem.Text = "Recent Portfolios"
        '
        'EnvironmentsLibraryToolStripMenuItem
        '
        Me.EnvironmentsLibraryToolStripMenuItem.Image = CType(resources.GetObject("EnvironmentsLibraryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnvironmentsLibraryToolStripMenuItem.Name = "EnvironmentsLibraryToolStripMenuItem"
        Me.EnvironmentsLibraryToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.EnvironmentsLibraryToolStripMenuItem.Text = "Environments Library"
        '
        'ImporterToolStripMenuItem
        '
        Me.ImporterToolStripMenuItem.Name = "ImporterToolStripMenuItem"
        Me.ImporterToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ImporterToolStripMenuItem.Text = "Importer"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ReferenceToolStripMenuItem
        '
        Me.ReferenceToolStripMenuItem.Name = "ReferenceToolStripMenuItem"
        Me.ReferenceToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.ReferenceToolStripMenuItem.Text = "R&eference"
        '
        'ModelingToolStripMenuItem1
        '
        Me.ModelingToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CapacityModelingToolStripMenuItem, Me.PerformanceSizingToolStripMenuItem, Me.EnvironmentalModelingToolStripMenuItem1})
        Me.ModelingToolStripMenuItem1.Name = "ModelingToolStripMenuItem1"
        Me.ModelingToolStripMenuItem1.Size = New System.Drawing.Size(69, 20)
        Me.ModelingToolStripMenuItem1.Text = "&Modeling"
        '
        'CapacityModelingToolStripMenuItem
        '
        Me.CapacityModelingToolStripMenuItem.Image = My.Resources.Resources.CapacityModeling16x16
        Me.CapacityModelingToolStripMenuItem.Name = "CapacityModelingToolStripMenuItem"
        Me.CapacityModelingToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.CapacityModelingToolStripMenuItem.Text = "Capacity Modeling"
        '
        'PerformanceSizingToolStripMenuItem
        '
        Me.PerformanceSizingToolStripMenuItem.Image = CType(resources.GetObject("PerformanceSizingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PerformanceSizingToolStripMenuItem.Name = "PerformanceSizingToolStripMenuItem"
        Me.PerformanceSizingToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.PerformanceSizingToolStripMenuItem.Text = "Performance Modeling"
        '
        'EnvironmentalModelingToolStripMenuItem1
        '
        Me.EnvironmentalModelingToolStripMenuItem1.Image = My.Resources.Resources.EnvModeling16x16
        Me.EnvironmentalModelingToolStripMenuItem1.Name = "EnvironmentalModelingToolStripMenuItem1"
        Me.EnvironmentalModelingToolStripMenuItem1.Size = New System.Drawing.Size(206, 22)
        Me.EnvironmentalModelingToolStripMenuItem1.Text = "Environmental Modeling"
        '
        'PlanningToolStripMenuItem
        '
        Me.PlanningToolStripMenuItem.Name = "PlanningToolStripMenuItem"
        Me.PlanningToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.PlanningToolStripMenuItem.Text = "&Planning"
        '
        'DesignersToolStripMenuItem
        '
        Me.DesignersToolStripMenuItem.Name = "DesignersToolStripMenuItem"
        Me.DesignersToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.DesignersToolStripMenuItem.Text = "&Designers"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdatesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Software Updates"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCommandBar, Me.ToolStripSeparator4, Me.CascadeToolStripMenuItem, Me.TileHorizontalyToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.ToolStripSeparator3})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'mnuCommandBar
        '
        Me.mnuCommandBar.Checked = True
        Me.mnuCommandBar.CheckOnClick = True
        Me.mnuCommandBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuCommandBar.Name = "mnuCommandBar"
        Me.mnuCommandBar.Size = New System.Drawing.Size(155, 22)
        Me.mnuCommandBar.Text = "Command Bar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(152, 6)
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Image = CType(resources.GetObject("CascadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileHorizontalyToolStripMenuItem
        '
        Me.TileHorizontalyToolStripMenuItem.Image = CType(resources.GetObject("TileHorizontalyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileHorizontalyToolStripMenuItem.Name = "TileHorizontalyToolStripMenuItem"
        Me.TileHorizontalyToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.TileHorizontalyToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Image = CType(resources.GetObject("TileVerticalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(152, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowDoIToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.MessageOfTheDayToolStripMenuItem, Me.NewsToolStripMenuItem, Me.FAQToolStripMenuItem, Me.TipsToolStripMenuItem, Me.ToolStripSeparator2, Me.CheckForUpdates2ToolStripMenuItem, Me.TechnicalSupportToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutSynergyToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HowDoIToolStripMenuItem
        '
        Me.HowDoIToolStripMenuItem.Enabled = False
        Me.HowDoIToolStripMenuItem.Image = CType(resources.GetObject("HowDoIToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HowDoIToolStripMenuItem.Name = "HowDoIToolStripMenuItem"
        Me.HowDoIToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.HowDoIToolStripMenuItem.Text = "How Do I"
        Me.HowDoIToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Enabled = False
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.SearchToolStripMenuItem.Text = "Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Enabled = False
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Enabled = False
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.IndexToolStripMenuItem.Text = "Index"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'MessageOfTheDayToolStripMenuItem
        '
        Me.MessageOfTheDayToolStripMenuItem.Name = "MessageOfTheDayToolStripMenuItem"
        Me.MessageOfTheDayToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.MessageOfTheDayToolStripMenuItem.Text = "Message of the Day"
        '
        'NewsToolStripMenuItem
        '
        Me.NewsToolStripMenuItem.Image = CType(resources.GetObject("NewsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewsToolStripMenuItem.Name = "NewsToolStripMenuItem"
        Me.NewsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.NewsToolStripMenuItem.Text = "News"
        '
        'FAQToolStripMenuItem
        '
        Me.FAQToolStripMenuItem.Enabled = False
        Me.FAQToolStripMenuItem.Image = CType(resources.GetObject("FAQToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FAQToolStripMenuItem.Name = "FAQToolStripMenuItem"
        Me.FAQToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.FAQToolStripMenuItem.Text = "Frequently Asked Questions"
        Me.FAQToolStripMenuItem.Visible = False
        '
        'TipsToolStripMenuItem
        '
        Me.TipsToolStripMenuItem.Image = CType(resources.GetObject("TipsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TipsToolStripMenuItem.Name = "TipsToolStripMenuItem"
        Me.TipsToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TipsToolStripMenuItem.Text = "Home"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(224, 6)
        '
        'CheckForUpdates2ToolStripMenuItem
        '
        Me.CheckForUpdates2ToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdates2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdates2ToolStripMenuItem.Name = "CheckForUpdates2ToolStripMenuItem"
        Me.CheckForUpdates2ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CheckForUpdates2ToolStripMenuItem.Text = "Check for Software Updates"
        '
        'TechnicalSupportToolStripMenuItem
        '
        Me.TechnicalSupportToolStripMenuItem.Image = CType(resources.GetObject("TechnicalSupportToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TechnicalSupportToolStripMenuItem.Name = "TechnicalSupportToolStripMenuItem"
        Me.TechnicalSupportToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.TechnicalSupportToolStripMenuItem.Text = "Technical Support"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(224, 6)
        '
        'AboutSynergyToolStripMenuItem
        '
        Me.AboutSynergyToolStripMenuItem.Name = "AboutSynergyToolStripMenuItem"
        Me.AboutSynergyToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.AboutSynergyToolStripMenuItem.Text = "About Synergy"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 703)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 16, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1006, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(368, 17)
        Me.ToolStripStatusLabel1.Text = "Copyright © 2008-2010  GaldaLor Inc.  All rights reserved.                    "
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(133, 17)
        Me.ToolStripStatusLabel2.Text = "User Context Detected:"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(488, 17)
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.Text = "Ready"
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 135)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(0, 568)
        Me.Panel1.TabIndex = 3
        '
        'pnlMainWnd
        '
        Me.pnlMainWnd.ActiveAutoHideContent = Nothing
        Me.pnlMainWnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMainWnd.DockBottomPortion = 100
        Me.pnlMainWnd.DockLeftPortion = 200
        Me.pnlMainWnd.DockRightPortion = 200
        Me.pnlMainWnd.DockTopPortion = 100
        Me.pnlMainWnd.DocumentStyle = WeifenLuo.WinFormsUI.Docking.DocumentStyle.SystemMdi
        Me.pnlMainWnd.Location = New System.Drawing.Point(0, 135)
        Me.pnlMainWnd.Name = "pnlMainWnd"
        Me.pnlMainWnd.Size = New System.Drawing.Size(1006, 568)
        Me.pnlMainWnd.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(0, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(607, 111)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Minimum Screen Resolution: 1024x768" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Maximum Form Size:  800x675"
        Me.Label1.Visible = False
        '
        'frmMainSynergy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1006, 725)
        Me.Controls.Add(Me.pnlMainWnd)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMainSynergy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GaldaLor Synergy"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdates2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TechnicalSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutSynergyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePortfolioAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HowDoIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenPortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosePortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePortfolioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewPortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MyPortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CapacityModelingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvironmentalModelingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerformanceSizingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommandBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents pnlMainWnd As WeifenLuo.WinFormsUI.Docking.DockPanel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FAQToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnvironmentsLibraryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessageOfTheDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImporterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
