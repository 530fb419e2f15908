<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip_Main = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip_Main = New System.Windows.Forms.ToolStrip()
        Me.StatusBarExt1 = New System.Windows.Forms.Panel()
        Me.StatusBar_Status = New Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.SplitContainerAdv_Main = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv()
        Me.SplitContainerAdv_Left = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv()
        Me.SplitContainerAdv_Editors = New Syncfusion.Windows.Forms.Tools.SplitContainerAdv()
        Me.TabControlAdv_Trees = New Syncfusion.Windows.Forms.Tools.TabControlAdv()
        Me.TabPageAdv_Storage = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TabPageAdv_SAN = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.TabControlAdv_Editors = New Syncfusion.Windows.Forms.Tools.TabControlAdv()
        Me.UserControl_ProjectTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_ProjectTree()
        Me.UserControl_FilersTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FilersTree()
        Me.UserControl_SANTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_SANTree()
        Me.UserControl_ContainerSummary1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_ContainerSummary()
        Me.TabPageAdv_ProjectInfo = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_ProjectInfo1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_ProjectInfo()
        Me.TabPageAdv_Filers = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Filers1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Filers()
        Me.TabPageAdv_DiskShelves_v3 = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_DiskShelves_v31 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskShelves_v3()
        Me.TabPageAdv_DiskAllocation = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_DiskAllocation1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskAllocation()
        Me.TabPageAdv_Aggregates = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Aggregates1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Aggregates()
        Me.TabPageAdv_Flexvols = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Flexvols1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Flexvols()
        Me.TabPageAdv_QtreeEditor = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_QtreeEditor = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Qtree()
        Me.TabPageAdv_LUNs = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_LUNs1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_LUNs()
        Me.TabPageAdv_iGroups = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_iGroups1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_iGroups()
        Me.TabPageAdv_Hosts = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Hosts1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Hosts()
        Me.TabPageAdv_Network = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Network1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Network()
        Me.TabPageAdv_CIFS = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_CIFS1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_CIFS()
        Me.TabPageAdv_NFS = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_NFS1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_NFS()
        Me.TabPageAdv_FCSwitch = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_FCSwitch1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FCSwitch()
        Me.TabPageAdv_Zoning = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Zoning1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Zoning()
        Me.TabPageAdv_FilerPorts = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_FilerPorts1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FilerPorts()
        Me.TabPageAdv_SnapMirror = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_SnapMirror1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapMirror()
        Me.TabPageAdv_SnapVault = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_SnapVault1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapVault()
        Me.TabPageAdv_SnapVaultSchedule = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_SnapVaultSchedule1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapVaultSchedule()
        Me.TabPageAdv_OSSV = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_OSSV1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_OSSV()
        Me.TabPageAdv_Options = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Options1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Options()
        Me.TabPageAdv_Assessment = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_Assessment1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_Assessment()
        Me.TabPageAdv_VSeriesDisks = New Syncfusion.Windows.Forms.Tools.TabPageAdv()
        Me.UserControl_VSeriesDisks1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_VSeriesDisks()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenPortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosePortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportAsupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelTemplateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.clCopyToMyPortfolio = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErrorCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PluginManagerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton_New = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Open = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Options = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_MyPortfolio = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_ErrorCheck = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip_Main.SuspendLayout()
        Me.SplitContainerAdv_Main.Panel1.SuspendLayout()
        Me.SplitContainerAdv_Main.Panel2.SuspendLayout()
        Me.SplitContainerAdv_Main.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip_Main
        '
        Me.MenuStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.OutputToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip_Main.Name = "MenuStrip_Main"
        Me.MenuStrip_Main.TabIndex = 0
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewPortfolioToolStripMenuItem, Me.OpenPortfolioToolStripMenuItem, Me.SaveProjectToolStripMenuItem, Me.ClosePortfolioToolStripMenuItem, New System.Windows.Forms.ToolStripSeparator(), Me.ImportAsupToolStripMenuItem, Me.ImportExcelToolStripMenuItem, Me.ExcelTemplateToolStripMenuItem, New System.Windows.Forms.ToolStripSeparator(), Me.clCopyToMyPortfolio})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "&File"
        Me.NewPortfolioToolStripMenuItem.Name = "NewPortfolioToolStripMenuItem"
        Me.NewPortfolioToolStripMenuItem.Text = "&New Project..."
        Me.NewPortfolioToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.NewPortfolioToolStripMenuItem_Image
        Me.NewPortfolioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.OpenPortfolioToolStripMenuItem.Name = "OpenPortfolioToolStripMenuItem"
        Me.OpenPortfolioToolStripMenuItem.Text = "&Open Project..."
        Me.OpenPortfolioToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.OpenPortfolioToolStripMenuItem_Image
        Me.OpenPortfolioToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.SaveProjectToolStripMenuItem.Name = "SaveProjectToolStripMenuItem"
        Me.SaveProjectToolStripMenuItem.Text = "&Save Project"
        Me.SaveProjectToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ClosePortfolioToolStripMenuItem.Name = "ClosePortfolioToolStripMenuItem"
        Me.ClosePortfolioToolStripMenuItem.Text = "&Close Project"
        Me.ClosePortfolioToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.ClosePortfolioToolStripMenuItem_Image
        Me.ImportAsupToolStripMenuItem.Name = "ImportAsupToolStripMenuItem"
        Me.ImportAsupToolStripMenuItem.Text = "Import &ASUP..."
        Me.ImportExcelToolStripMenuItem.Name = "ImportExcelToolStripMenuItem"
        Me.ImportExcelToolStripMenuItem.Text = "Import &Excel..."
        Me.ExcelTemplateToolStripMenuItem.Name = "ExcelTemplateToolStripMenuItem"
        Me.ExcelTemplateToolStripMenuItem.Text = "Excel Import &Template"
        Me.clCopyToMyPortfolio.Name = "clCopyToMyPortfolio"
        Me.clCopyToMyPortfolio.Text = "Save to &My Portfolio"
        Me.clCopyToMyPortfolio.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.clCopyToMyPortfolio_Image
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindReplaceToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Text = "&Edit"
        Me.FindReplaceToolStripMenuItem.Name = "FindReplaceToolStripMenuItem"
        Me.FindReplaceToolStripMenuItem.Text = "&Find and Replace..."
        Me.FindReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SummaryToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Text = "&View"
        Me.SummaryToolStripMenuItem.Name = "SummaryToolStripMenuItem"
        Me.SummaryToolStripMenuItem.Text = "&Summary"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ErrorCheckToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.PluginManagerToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.ErrorCheckToolStripMenuItem.Name = "ErrorCheckToolStripMenuItem"
        Me.ErrorCheckToolStripMenuItem.Text = "&Error Check..."
        Me.ErrorCheckToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources._error
        Me.ErrorCheckToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        Me.OptionsToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.OptionsToolStripMenuItem_Image
        Me.PluginManagerToolStripMenuItem.Name = "PluginManagerToolStripMenuItem"
        Me.PluginManagerToolStripMenuItem.Text = "&Plug-in Manager..."
        '
        'OutputToolStripMenuItem
        '
        Me.OutputToolStripMenuItem.Name = "OutputToolStripMenuItem"
        Me.OutputToolStripMenuItem.Text = "&Output"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "&Help"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "&About Storage Design Studio"
        Me.AboutToolStripMenuItem.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.SDS_16x16
        Me.SummaryToolStripMenuItem.CheckOnClick = True
        '
        'ToolStrip_Main
        '
        Me.ToolStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_New, Me.ToolStripButton_Open, Me.ToolStripButton_Close, Me.ToolStripButton_Options, Me.ToolStripButton_MyPortfolio, Me.ToolStripButton_ErrorCheck})
        Me.ToolStrip_Main.Name = "ToolStrip_Main"
        Me.ToolStrip_Main.TabIndex = 1
        Me.ToolStripButton_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_New.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.NewPortfolioToolStripMenuItem_Image
        Me.ToolStripButton_New.Name = "ToolStripButton_New"
        Me.ToolStripButton_New.Text = "New Project"
        Me.ToolStripButton_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Open.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.OpenPortfolioToolStripMenuItem_Image
        Me.ToolStripButton_Open.Name = "ToolStripButton_Open"
        Me.ToolStripButton_Open.Text = "Open Project"
        Me.ToolStripButton_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Close.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.ClosePortfolioToolStripMenuItem_Image
        Me.ToolStripButton_Close.Name = "ToolStripButton_Close"
        Me.ToolStripButton_Close.Text = "Close Project"
        Me.ToolStripButton_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Options.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.OptionsToolStripMenuItem_Image
        Me.ToolStripButton_Options.Name = "ToolStripButton_Options"
        Me.ToolStripButton_Options.Text = "Options"
        Me.ToolStripButton_MyPortfolio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_MyPortfolio.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources.clCopyToMyPortfolio_Image
        Me.ToolStripButton_MyPortfolio.Name = "ToolStripButton_MyPortfolio"
        Me.ToolStripButton_MyPortfolio.Text = "Save to My Portfolio"
        Me.ToolStripButton_ErrorCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_ErrorCheck.Image = Global.GaldaLor.ASPEN.ASPEN_R4.My.Resources.Resources._error
        Me.ToolStripButton_ErrorCheck.Name = "ToolStripButton_ErrorCheck"
        Me.ToolStripButton_ErrorCheck.Text = "Error Check"
        '
        'StatusBarExt1
        '
        Me.StatusBarExt1.Controls.Add(Me.StatusBar_Status)
        Me.StatusBarExt1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBarExt1.Name = "StatusBarExt1"
        Me.StatusBarExt1.Size = New System.Drawing.Size(1200, 22)
        Me.StatusBar_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusBar_Status.Name = "StatusBar_Status"
        Me.StatusBar_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Main
        '
        Me.Panel_Main.Controls.Add(Me.SplitContainerAdv_Main)
        Me.Panel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Main.Name = "Panel_Main"
        Me.SplitContainerAdv_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv_Main.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerAdv_Main.Name = "SplitContainerAdv_Main"
        Me.SplitContainerAdv_Main.Size = New System.Drawing.Size(1200, 730)
        Me.SplitContainerAdv_Main.SplitterDistance = 280
        Me.SplitContainerAdv_Main.Panel1.Controls.Add(Me.SplitContainerAdv_Left)
        Me.SplitContainerAdv_Main.Panel2.Controls.Add(Me.SplitContainerAdv_Editors)
        Me.SplitContainerAdv_Left.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv_Left.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerAdv_Left.Name = "SplitContainerAdv_Left"
        Me.SplitContainerAdv_Left.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainerAdv_Left.Size = New System.Drawing.Size(280, 730)
        Me.SplitContainerAdv_Left.SplitterDistance = 200
        Me.SplitContainerAdv_Left.Panel1.Controls.Add(Me.UserControl_ProjectTree1)
        Me.SplitContainerAdv_Left.Panel2.Controls.Add(Me.TabControlAdv_Trees)
        Me.UserControl_ProjectTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_ProjectTree1.Name = "UserControl_ProjectTree1"
        Me.TabControlAdv_Trees.Controls.Add(Me.TabPageAdv_Storage)
        Me.TabControlAdv_Trees.Controls.Add(Me.TabPageAdv_SAN)
        Me.TabControlAdv_Trees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAdv_Trees.Name = "TabControlAdv_Trees"
        Me.TabPageAdv_Storage.Controls.Add(Me.UserControl_FilersTree1)
        Me.TabPageAdv_Storage.Name = "TabPageAdv_Storage"
        Me.TabPageAdv_Storage.Text = "Storage"
        Me.UserControl_FilersTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_FilersTree1.Name = "UserControl_FilersTree1"
        Me.TabPageAdv_SAN.Controls.Add(Me.UserControl_SANTree1)
        Me.TabPageAdv_SAN.Name = "TabPageAdv_SAN"
        Me.TabPageAdv_SAN.Text = "SAN"
        Me.UserControl_SANTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_SANTree1.Name = "UserControl_SANTree1"
        Me.SplitContainerAdv_Editors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAdv_Editors.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainerAdv_Editors.Name = "SplitContainerAdv_Editors"
        Me.SplitContainerAdv_Editors.Size = New System.Drawing.Size(916, 730)
        Me.SplitContainerAdv_Editors.SplitterDistance = 640
        Me.SplitContainerAdv_Editors.Panel2Collapsed = True
        Me.SplitContainerAdv_Editors.Panel1.Controls.Add(Me.TabControlAdv_Editors)
        Me.SplitContainerAdv_Editors.Panel2.Controls.Add(Me.UserControl_ContainerSummary1)
        Me.UserControl_ContainerSummary1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_ContainerSummary1.Name = "UserControl_ContainerSummary1"
        Me.TabControlAdv_Editors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAdv_Editors.Name = "TabControlAdv_Editors"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_ProjectInfo)
        Me.TabPageAdv_ProjectInfo.AutoScroll = True
        Me.TabPageAdv_ProjectInfo.Controls.Add(Me.UserControl_ProjectInfo1)
        Me.TabPageAdv_ProjectInfo.Name = "TabPageAdv_ProjectInfo"
        Me.TabPageAdv_ProjectInfo.Text = "Project"
        Me.UserControl_ProjectInfo1.Name = "UserControl_ProjectInfo1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Filers)
        Me.TabPageAdv_Filers.AutoScroll = True
        Me.TabPageAdv_Filers.Controls.Add(Me.UserControl_Filers1)
        Me.TabPageAdv_Filers.Name = "TabPageAdv_Filers"
        Me.TabPageAdv_Filers.Text = "Controllers"
        Me.UserControl_Filers1.Name = "UserControl_Filers1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_DiskShelves_v3)
        Me.TabPageAdv_DiskShelves_v3.AutoScroll = True
        Me.TabPageAdv_DiskShelves_v3.Controls.Add(Me.UserControl_DiskShelves_v31)
        Me.TabPageAdv_DiskShelves_v3.Name = "TabPageAdv_DiskShelves_v3"
        Me.TabPageAdv_DiskShelves_v3.Text = "Disk Shelves"
        Me.UserControl_DiskShelves_v31.Name = "UserControl_DiskShelves_v31"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_DiskAllocation)
        Me.TabPageAdv_DiskAllocation.AutoScroll = True
        Me.TabPageAdv_DiskAllocation.Controls.Add(Me.UserControl_DiskAllocation1)
        Me.TabPageAdv_DiskAllocation.Name = "TabPageAdv_DiskAllocation"
        Me.TabPageAdv_DiskAllocation.Text = "Disk Allocation"
        Me.UserControl_DiskAllocation1.Name = "UserControl_DiskAllocation1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Aggregates)
        Me.TabPageAdv_Aggregates.AutoScroll = True
        Me.TabPageAdv_Aggregates.Controls.Add(Me.UserControl_Aggregates1)
        Me.TabPageAdv_Aggregates.Name = "TabPageAdv_Aggregates"
        Me.TabPageAdv_Aggregates.Text = "Aggregates"
        Me.UserControl_Aggregates1.Name = "UserControl_Aggregates1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Flexvols)
        Me.TabPageAdv_Flexvols.AutoScroll = True
        Me.TabPageAdv_Flexvols.Controls.Add(Me.UserControl_Flexvols1)
        Me.TabPageAdv_Flexvols.Name = "TabPageAdv_Flexvols"
        Me.TabPageAdv_Flexvols.Text = "FlexVols"
        Me.UserControl_Flexvols1.Name = "UserControl_Flexvols1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_QtreeEditor)
        Me.TabPageAdv_QtreeEditor.AutoScroll = True
        Me.TabPageAdv_QtreeEditor.Controls.Add(Me.UserControl_QtreeEditor)
        Me.TabPageAdv_QtreeEditor.Name = "TabPageAdv_QtreeEditor"
        Me.TabPageAdv_QtreeEditor.Text = "Qtrees"
        Me.UserControl_QtreeEditor.Name = "UserControl_QtreeEditor"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_LUNs)
        Me.TabPageAdv_LUNs.AutoScroll = True
        Me.TabPageAdv_LUNs.Controls.Add(Me.UserControl_LUNs1)
        Me.TabPageAdv_LUNs.Name = "TabPageAdv_LUNs"
        Me.TabPageAdv_LUNs.Text = "LUNs"
        Me.UserControl_LUNs1.Name = "UserControl_LUNs1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_iGroups)
        Me.TabPageAdv_iGroups.AutoScroll = True
        Me.TabPageAdv_iGroups.Controls.Add(Me.UserControl_iGroups1)
        Me.TabPageAdv_iGroups.Name = "TabPageAdv_iGroups"
        Me.TabPageAdv_iGroups.Text = "iGroups"
        Me.UserControl_iGroups1.Name = "UserControl_iGroups1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Hosts)
        Me.TabPageAdv_Hosts.AutoScroll = True
        Me.TabPageAdv_Hosts.Controls.Add(Me.UserControl_Hosts1)
        Me.TabPageAdv_Hosts.Name = "TabPageAdv_Hosts"
        Me.TabPageAdv_Hosts.Text = "Hosts"
        Me.UserControl_Hosts1.Name = "UserControl_Hosts1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Network)
        Me.TabPageAdv_Network.AutoScroll = True
        Me.TabPageAdv_Network.Controls.Add(Me.UserControl_Network1)
        Me.TabPageAdv_Network.Name = "TabPageAdv_Network"
        Me.TabPageAdv_Network.Text = "Network"
        Me.UserControl_Network1.Name = "UserControl_Network1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_CIFS)
        Me.TabPageAdv_CIFS.AutoScroll = True
        Me.TabPageAdv_CIFS.Controls.Add(Me.UserControl_CIFS1)
        Me.TabPageAdv_CIFS.Name = "TabPageAdv_CIFS"
        Me.TabPageAdv_CIFS.Text = "CIFS"
        Me.UserControl_CIFS1.Name = "UserControl_CIFS1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_NFS)
        Me.TabPageAdv_NFS.AutoScroll = True
        Me.TabPageAdv_NFS.Controls.Add(Me.UserControl_NFS1)
        Me.TabPageAdv_NFS.Name = "TabPageAdv_NFS"
        Me.TabPageAdv_NFS.Text = "NFS"
        Me.UserControl_NFS1.Name = "UserControl_NFS1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_FCSwitch)
        Me.TabPageAdv_FCSwitch.AutoScroll = True
        Me.TabPageAdv_FCSwitch.Controls.Add(Me.UserControl_FCSwitch1)
        Me.TabPageAdv_FCSwitch.Name = "TabPageAdv_FCSwitch"
        Me.TabPageAdv_FCSwitch.Text = "FC Switches"
        Me.UserControl_FCSwitch1.Name = "UserControl_FCSwitch1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Zoning)
        Me.TabPageAdv_Zoning.AutoScroll = True
        Me.TabPageAdv_Zoning.Controls.Add(Me.UserControl_Zoning1)
        Me.TabPageAdv_Zoning.Name = "TabPageAdv_Zoning"
        Me.TabPageAdv_Zoning.Text = "Zoning"
        Me.UserControl_Zoning1.Name = "UserControl_Zoning1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_FilerPorts)
        Me.TabPageAdv_FilerPorts.AutoScroll = True
        Me.TabPageAdv_FilerPorts.Controls.Add(Me.UserControl_FilerPorts1)
        Me.TabPageAdv_FilerPorts.Name = "TabPageAdv_FilerPorts"
        Me.TabPageAdv_FilerPorts.Text = "Target Ports"
        Me.UserControl_FilerPorts1.Name = "UserControl_FilerPorts1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_SnapMirror)
        Me.TabPageAdv_SnapMirror.AutoScroll = True
        Me.TabPageAdv_SnapMirror.Controls.Add(Me.UserControl_SnapMirror1)
        Me.TabPageAdv_SnapMirror.Name = "TabPageAdv_SnapMirror"
        Me.TabPageAdv_SnapMirror.Text = "SnapMirror"
        Me.UserControl_SnapMirror1.Name = "UserControl_SnapMirror1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_SnapVault)
        Me.TabPageAdv_SnapVault.AutoScroll = True
        Me.TabPageAdv_SnapVault.Controls.Add(Me.UserControl_SnapVault1)
        Me.TabPageAdv_SnapVault.Name = "TabPageAdv_SnapVault"
        Me.TabPageAdv_SnapVault.Text = "SnapVault"
        Me.UserControl_SnapVault1.Name = "UserControl_SnapVault1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_SnapVaultSchedule)
        Me.TabPageAdv_SnapVaultSchedule.AutoScroll = True
        Me.TabPageAdv_SnapVaultSchedule.Controls.Add(Me.UserControl_SnapVaultSchedule1)
        Me.TabPageAdv_SnapVaultSchedule.Name = "TabPageAdv_SnapVaultSchedule"
        Me.TabPageAdv_SnapVaultSchedule.Text = "SnapVault Schedules"
        Me.UserControl_SnapVaultSchedule1.Name = "UserControl_SnapVaultSchedule1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_OSSV)
        Me.TabPageAdv_OSSV.AutoScroll = True
        Me.TabPageAdv_OSSV.Controls.Add(Me.UserControl_OSSV1)
        Me.TabPageAdv_OSSV.Name = "TabPageAdv_OSSV"
        Me.TabPageAdv_OSSV.Text = "OSSV"
        Me.UserControl_OSSV1.Name = "UserControl_OSSV1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Options)
        Me.TabPageAdv_Options.AutoScroll = True
        Me.TabPageAdv_Options.Controls.Add(Me.UserControl_Options1)
        Me.TabPageAdv_Options.Name = "TabPageAdv_Options"
        Me.TabPageAdv_Options.Text = "Options"
        Me.UserControl_Options1.Name = "UserControl_Options1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_Assessment)
        Me.TabPageAdv_Assessment.AutoScroll = True
        Me.TabPageAdv_Assessment.Controls.Add(Me.UserControl_Assessment1)
        Me.TabPageAdv_Assessment.Name = "TabPageAdv_Assessment"
        Me.TabPageAdv_Assessment.Text = "Assessment"
        Me.UserControl_Assessment1.Name = "UserControl_Assessment1"
        Me.TabControlAdv_Editors.Controls.Add(Me.TabPageAdv_VSeriesDisks)
        Me.TabPageAdv_VSeriesDisks.AutoScroll = True
        Me.TabPageAdv_VSeriesDisks.Controls.Add(Me.UserControl_VSeriesDisks1)
        Me.TabPageAdv_VSeriesDisks.Name = "TabPageAdv_VSeriesDisks"
        Me.TabPageAdv_VSeriesDisks.Text = "Array LUNs"
        Me.UserControl_VSeriesDisks1.Name = "UserControl_VSeriesDisks1"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1200, 800)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.StatusBarExt1)
        Me.Controls.Add(Me.ToolStrip_Main)
        Me.Controls.Add(Me.MenuStrip_Main)
        Me.MainMenuStrip = Me.MenuStrip_Main
        Me.Name = "frmMain"
        Me.Text = "Storage Design Studio"
        Me.SplitContainerAdv_Main.Panel1.ResumeLayout(False)
        Me.SplitContainerAdv_Main.Panel2.ResumeLayout(False)
        Me.SplitContainerAdv_Main.ResumeLayout(False)
        Me.MenuStrip_Main.ResumeLayout(False)
        Me.MenuStrip_Main.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip_Main As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusBarExt1 As System.Windows.Forms.Panel
    Friend WithEvents StatusBar_Status As Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents SplitContainerAdv_Main As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents SplitContainerAdv_Left As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents SplitContainerAdv_Editors As Syncfusion.Windows.Forms.Tools.SplitContainerAdv
    Friend WithEvents TabControlAdv_Trees As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents TabPageAdv_Storage As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabPageAdv_SAN As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents TabControlAdv_Editors As Syncfusion.Windows.Forms.Tools.TabControlAdv
    Friend WithEvents UserControl_ProjectTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_ProjectTree
    Friend WithEvents UserControl_FilersTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_FilersTree
    Friend WithEvents UserControl_SANTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_SANTree
    Friend WithEvents UserControl_ContainerSummary1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_ContainerSummary
    Friend WithEvents TabPageAdv_ProjectInfo As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_ProjectInfo1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_ProjectInfo
    Friend WithEvents TabPageAdv_Filers As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Filers1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Filers
    Friend WithEvents TabPageAdv_DiskShelves_v3 As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_DiskShelves_v31 As GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskShelves_v3
    Friend WithEvents TabPageAdv_DiskAllocation As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_DiskAllocation1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_DiskAllocation
    Friend WithEvents TabPageAdv_Aggregates As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Aggregates1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Aggregates
    Friend WithEvents TabPageAdv_Flexvols As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Flexvols1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Flexvols
    Friend WithEvents TabPageAdv_QtreeEditor As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_QtreeEditor As GaldaLor.ASPEN.ASPEN_R4.UserControl_Qtree
    Friend WithEvents TabPageAdv_LUNs As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_LUNs1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_LUNs
    Friend WithEvents TabPageAdv_iGroups As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_iGroups1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_iGroups
    Friend WithEvents TabPageAdv_Hosts As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Hosts1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Hosts
    Friend WithEvents TabPageAdv_Network As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Network1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Network
    Friend WithEvents TabPageAdv_CIFS As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_CIFS1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_CIFS
    Friend WithEvents TabPageAdv_NFS As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_NFS1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_NFS
    Friend WithEvents TabPageAdv_FCSwitch As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_FCSwitch1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_FCSwitch
    Friend WithEvents TabPageAdv_Zoning As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Zoning1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Zoning
    Friend WithEvents TabPageAdv_FilerPorts As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_FilerPorts1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_FilerPorts
    Friend WithEvents TabPageAdv_SnapMirror As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_SnapMirror1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapMirror
    Friend WithEvents TabPageAdv_SnapVault As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_SnapVault1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapVault
    Friend WithEvents TabPageAdv_SnapVaultSchedule As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_SnapVaultSchedule1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_SnapVaultSchedule
    Friend WithEvents TabPageAdv_OSSV As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_OSSV1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_OSSV
    Friend WithEvents TabPageAdv_Options As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Options1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Options
    Friend WithEvents TabPageAdv_Assessment As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_Assessment1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_Assessment
    Friend WithEvents TabPageAdv_VSeriesDisks As Syncfusion.Windows.Forms.Tools.TabPageAdv
    Friend WithEvents UserControl_VSeriesDisks1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_VSeriesDisks
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewPortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenPortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosePortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportAsupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelTemplateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clCopyToMyPortfolio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PluginManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Options As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_MyPortfolio As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_ErrorCheck As System.Windows.Forms.ToolStripButton

End Class
