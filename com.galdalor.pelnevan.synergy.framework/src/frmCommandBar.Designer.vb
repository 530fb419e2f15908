<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandBar
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandBar))
        Me.pnlCommandBar = New System.Windows.Forms.Panel()
        Me.cgpnlTools = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.clToolsOptions = New ICreate.Controls.Bars.CommandLink()
        Me.clCheckforUpdates = New ICreate.Controls.Bars.CommandLink()
        Me.cgpnlReports = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlDesigners = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlPlanning = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlEnvironmental = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnPerformanceSizing = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlModeling = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlReference = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.cgpnlPortfolio = New ICreate.Controls.Bars.CollapsingGroupPanel()
        Me.clEnvLibrary = New ICreate.Controls.Bars.CommandLink()
        Me.clPortfolioProjects = New ICreate.Controls.Bars.CommandLink()
        Me.pnlCommandBar.SuspendLayout()
        CType(Me.cgpnlTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cgpnlTools.SuspendLayout()
        CType(Me.clToolsOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clCheckforUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlReports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlDesigners, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlPlanning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlEnvironmental, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnPerformanceSizing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlModeling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlReference, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cgpnlPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cgpnlPortfolio.SuspendLayout()
        CType(Me.clEnvLibrary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.clPortfolioProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlCommandBar
        '
        Me.pnlCommandBar.AutoScroll = True
        Me.pnlCommandBar.BackColor = System.Drawing.Color.White
        Me.pnlCommandBar.Controls.Add(Me.cgpnlTools)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlReports)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlDesigners)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlPlanning)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlEnvironmental)
        Me.pnlCommandBar.Controls.Add(Me.cgpnPerformanceSizing)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlModeling)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlReference)
        Me.pnlCommandBar.Controls.Add(Me.cgpnlPortfolio)
        Me.pnlCommandBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCommandBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlCommandBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlCommandBar.Name = "pnlCommandBar"
        Me.pnlCommandBar.Size = New System.Drawing.Size(194, 669)
        Me.pnlCommandBar.TabIndex = 0
        '
        'cgpnlTools
        '
        Me.cgpnlTools.Animate = True
        Me.cgpnlTools.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlTools.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlTools.BorderWidth = 1
        Me.cgpnlTools.Collapsed = True
        Me.cgpnlTools.Controls.Add(Me.clToolsOptions)
        Me.cgpnlTools.Controls.Add(Me.clCheckforUpdates)
        Me.cgpnlTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlTools.ExpandedHeight = 150
        Me.cgpnlTools.ExpandedWidth = 194
        Me.cgpnlTools.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlTools.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.FooterImage = CType(resources.GetObject("cgpnlTools.FooterImage"), System.Drawing.Image)
        Me.cgpnlTools.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.FooterText = "Footer text"
        Me.cgpnlTools.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlTools.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlTools.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlTools.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlTools.HeaderImage = CType(resources.GetObject("cgpnlTools.HeaderImage"), System.Drawing.Image)
        Me.cgpnlTools.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlTools.HeaderText = "Tools"
        Me.cgpnlTools.Location = New System.Drawing.Point(0, 428)
        Me.cgpnlTools.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlTools.Name = "cgpnlTools"
        Me.cgpnlTools.ShowFooter = False
        Me.cgpnlTools.Size = New System.Drawing.Size(194, 32)
        Me.cgpnlTools.TabIndex = 8
        Me.cgpnlTools.Text = "Tools"
        Me.cgpnlTools.WatermarkBounds = New System.Drawing.Rectangle(59, 71, 68, 68)
        '
        'clToolsOptions
        '
        Me.cgpnlTools.SetHideHighlight(Me.clToolsOptions, False)
        Me.clToolsOptions.Image = CType(resources.GetObject("clToolsOptions.Image"), System.Drawing.Image)
        Me.cgpnlTools.SetInvisible(Me.clToolsOptions, False)
        Me.cgpnlTools.SetLabel(Me.clToolsOptions, My.Resources.Resources.CERT_LEVEL_NONE)
        Me.clToolsOptions.Location = New System.Drawing.Point(0, 34)
        Me.clToolsOptions.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clToolsOptions.Name = "clToolsOptions"
        Me.clToolsOptions.Size = New System.Drawing.Size(92, 52)
        Me.clToolsOptions.TabIndex = 0
        Me.clToolsOptions.Text = "Options"
        Me.clToolsOptions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clToolsOptions.TextJustification = ICreate.Controls.Bars.Justification.Near
        Me.cgpnlTools.SetTextOnFooter(Me.clToolsOptions, My.Resources.Resources.CERT_LEVEL_NONE)
        '
        'clCheckforUpdates
        '
        Me.clCheckforUpdates.AutomaticSize = False
        Me.cgpnlTools.SetHideHighlight(Me.clCheckforUpdates, False)
        Me.clCheckforUpdates.Image = CType(resources.GetObject("clCheckforUpdates.Image"), System.Drawing.Image)
        Me.cgpnlTools.SetInvisible(Me.clCheckforUpdates, False)
        Me.cgpnlTools.SetLabel(Me.clCheckforUpdates, My.Resources.Resources.CERT_LEVEL_NONE)
        Me.clCheckforUpdates.Location = New System.Drawing.Point(0, 80)
        Me.clCheckforUpdates.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clCheckforUpdates.Name = "clCheckforUpdates"
        Me.clCheckforUpdates.Size = New System.Drawing.Size(178, 64)
        Me.clCheckforUpdates.TabIndex = 1
        Me.clCheckforUpdates.Text = "Check for Software Updates"
        Me.clCheckforUpdates.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clCheckforUpdates.TextJustification = ICreate.Controls.Bars.Justification.Near
        Me.cgpnlTools.SetTextOnFooter(Me.clCheckforUpdates, My.Resources.Resources.CERT_LEVEL_NONE)
        '
        'cgpnlReports
        '
        Me.cgpnlReports.Animate = True
        Me.cgpnlReports.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlReports.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlReports.BorderWidth = 1
        Me.cgpnlReports.Collapsed = True
        Me.cgpnlReports.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlReports.ExpandedHeight = 117
        Me.cgpnlReports.ExpandedWidth = 194
        Me.cgpnlReports.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlReports.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.FooterImage = CType(resources.GetObject("cgpnlReports.FooterImage"), System.Drawing.Image)
        Me.cgpnlReports.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.FooterText = "Footer text"
        Me.cgpnlReports.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlReports.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlReports.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlReports.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlReports.HeaderImage = CType(resources.GetObject("cgpnlReports.HeaderImage"), System.Drawing.Image)
        Me.cgpnlReports.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReports.HeaderText = "Reports"
        Me.cgpnlReports.Location = New System.Drawing.Point(0, 396)
        Me.cgpnlReports.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlReports.Name = "cgpnlReports"
        Me.cgpnlReports.ShowFooter = False
        Me.cgpnlReports.Size = New System.Drawing.Size(194, 32)
        Me.cgpnlReports.TabIndex = 7
        Me.cgpnlReports.Text = "Reports"
        Me.cgpnlReports.WatermarkBounds = New System.Drawing.Rectangle(94, 38, 68, 68)
        '
        'cgpnlDesigners
        '
        Me.cgpnlDesigners.Animate = True
        Me.cgpnlDesigners.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlDesigners.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlDesigners.BorderWidth = 1
        Me.cgpnlDesigners.Collapsed = True
        Me.cgpnlDesigners.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlDesigners.ExpandedHeight = 100
        Me.cgpnlDesigners.ExpandedWidth = 194
        Me.cgpnlDesigners.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlDesigners.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.FooterImage = CType(resources.GetObject("cgpnlDesigners.FooterImage"), System.Drawing.Image)
        Me.cgpnlDesigners.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.FooterText = "Footer text"
        Me.cgpnlDesigners.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlDesigners.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlDesigners.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlDesigners.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlDesigners.HeaderImage = CType(resources.GetObject("cgpnlDesigners.HeaderImage"), System.Drawing.Image)
        Me.cgpnlDesigners.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlDesigners.HeaderText = "Designers"
        Me.cgpnlDesigners.Location = New System.Drawing.Point(0, 364)
        Me.cgpnlDesigners.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlDesigners.Name = "cgpnlDesigners"
        Me.cgpnlDesigners.ShowFooter = False
        Me.cgpnlDesigners.Size = New System.Drawing.Size(194, 32)
        Me.cgpnlDesigners.TabIndex = 6
        Me.cgpnlDesigners.Text = "Designers"
        Me.cgpnlDesigners.WatermarkBounds = New System.Drawing.Rectangle(94, 3, 68, 68)
        '
        'cgpnlPlanning
        '
        Me.cgpnlPlanning.Animate = True
        Me.cgpnlPlanning.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlPlanning.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlPlanning.BorderWidth = 1
        Me.cgpnlPlanning.Collapsed = True
        Me.cgpnlPlanning.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlPlanning.ExpandedHeight = 64
        Me.cgpnlPlanning.ExpandedWidth = 194
        Me.cgpnlPlanning.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlPlanning.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.FooterImage = CType(resources.GetObject("cgpnlPlanning.FooterImage"), System.Drawing.Image)
        Me.cgpnlPlanning.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.FooterText = "Footer text"
        Me.cgpnlPlanning.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlPlanning.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlPlanning.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlPlanning.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlPlanning.HeaderImage = CType(resources.GetObject("cgpnlPlanning.HeaderImage"), System.Drawing.Image)
        Me.cgpnlPlanning.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPlanning.HeaderText = "Planning"
        Me.cgpnlPlanning.Location = New System.Drawing.Point(0, 332)
        Me.cgpnlPlanning.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlPlanning.Name = "cgpnlPlanning"
        Me.cgpnlPlanning.ShowFooter = False
        Me.cgpnlPlanning.Size = New System.Drawing.Size(194, 32)
        Me.cgpnlPlanning.TabIndex = 5
        Me.cgpnlPlanning.Text = "Planning"
        Me.cgpnlPlanning.WatermarkBounds = New System.Drawing.Rectangle(117, 49, 68, 68)
        '
        'cgpnlEnvironmental
        '
        Me.cgpnlEnvironmental.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlEnvironmental.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlEnvironmental.BorderWidth = 1
        Me.cgpnlEnvironmental.Collapsed = True
        Me.cgpnlEnvironmental.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlEnvironmental.ExpandedHeight = 100
        Me.cgpnlEnvironmental.ExpandedWidth = 194
        Me.cgpnlEnvironmental.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlEnvironmental.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.FooterFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cgpnlEnvironmental.FooterImage = CType(resources.GetObject("cgpnlEnvironmental.FooterImage"), System.Drawing.Image)
        Me.cgpnlEnvironmental.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.FooterText = "Footer text"
        Me.cgpnlEnvironmental.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlEnvironmental.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlEnvironmental.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlEnvironmental.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlEnvironmental.HeaderImage = My.Resources.Resources.EnvModeling32x32
        Me.cgpnlEnvironmental.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlEnvironmental.HeaderText = "Environmental Modeling"
        Me.cgpnlEnvironmental.Location = New System.Drawing.Point(0, 300)
        Me.cgpnlEnvironmental.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlEnvironmental.Name = "cgpnlEnvironmental"
        Me.cgpnlEnvironmental.ShowFooter = False
        Me.cgpnlEnvironmental.Size = New System.Drawing.Size(194, 32)
        Me.cgpnlEnvironmental.TabIndex = 4
        Me.cgpnlEnvironmental.Text = "Environmental Modeling"
        Me.cgpnlEnvironmental.WatermarkBounds = New System.Drawing.Rectangle(74, 3, 68, 68)
        '
        'cgpnPerformanceSizing
        '
        Me.cgpnPerformanceSizing.Animate = True
        Me.cgpnPerformanceSizing.BackColor = System.Drawing.Color.Transparent
        Me.cgpnPerformanceSizing.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnPerformanceSizing.BorderWidth = 1
        Me.cgpnPerformanceSizing.Collapsed = True
        Me.cgpnPerformanceSizing.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnPerformanceSizing.ExpandedHeight = 106
        Me.cgpnPerformanceSizing.ExpandedWidth = 194
        Me.cgpnPerformanceSizing.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnPerformanceSizing.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.FooterImage = CType(resources.GetObject("cgpnPerformanceSizing.FooterImage"), System.Drawing.Image)
        Me.cgpnPerformanceSizing.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.FooterText = "Footer text"
        Me.cgpnPerformanceSizing.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnPerformanceSizing.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnPerformanceSizing.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnPerformanceSizing.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnPerformanceSizing.HeaderImage = CType(resources.GetObject("cgpnPerformanceSizing.HeaderImage"), System.Drawing.Image)
        Me.cgpnPerformanceSizing.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnPerformanceSizing.HeaderText = "Performance Modeling"
        Me.cgpnPerformanceSizing.Location = New System.Drawing.Point(0, 268)
        Me.cgpnPerformanceSizing.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnPerformanceSizing.Name = "cgpnPerformanceSizing"
        Me.cgpnPerformanceSizing.ShowFooter = False
        Me.cgpnPerformanceSizing.Size = New System.Drawing.Size(194, 32)
        Me.cgpnPerformanceSizing.TabIndex = 3
        Me.cgpnPerformanceSizing.Text = "Performance Modeling"
        Me.cgpnPerformanceSizing.WatermarkBounds = New System.Drawing.Rectangle(78, 27, 68, 68)
        '
        'cgpnlModeling
        '
        Me.cgpnlModeling.Animate = True
        Me.cgpnlModeling.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlModeling.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlModeling.BorderWidth = 1
        Me.cgpnlModeling.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlModeling.ExpandedHeight = 64
        Me.cgpnlModeling.ExpandedWidth = 194
        Me.cgpnlModeling.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlModeling.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.FooterImage = CType(resources.GetObject("cgpnlModeling.FooterImage"), System.Drawing.Image)
        Me.cgpnlModeling.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.FooterText = "Footer text"
        Me.cgpnlModeling.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlModeling.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlModeling.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlModeling.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlModeling.HeaderImage = My.Resources.Resources.CapacityModeling32x32
        Me.cgpnlModeling.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlModeling.HeaderText = "Capacity Modeling"
        Me.cgpnlModeling.Location = New System.Drawing.Point(0, 204)
        Me.cgpnlModeling.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlModeling.Name = "cgpnlModeling"
        Me.cgpnlModeling.ShowFooter = False
        Me.cgpnlModeling.Size = New System.Drawing.Size(194, 64)
        Me.cgpnlModeling.TabIndex = 2
        Me.cgpnlModeling.Text = "Capacity Modeling"
        Me.cgpnlModeling.WatermarkBounds = New System.Drawing.Rectangle(117, 49, 68, 68)
        '
        'cgpnlReference
        '
        Me.cgpnlReference.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlReference.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlReference.BorderWidth = 1
        Me.cgpnlReference.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlReference.ExpandedHeight = 64
        Me.cgpnlReference.ExpandedWidth = 194
        Me.cgpnlReference.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlReference.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.FooterFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cgpnlReference.FooterImage = CType(resources.GetObject("cgpnlReference.FooterImage"), System.Drawing.Image)
        Me.cgpnlReference.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.FooterText = "Footer text"
        Me.cgpnlReference.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlReference.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlReference.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlReference.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlReference.HeaderImage = My.Resources.Resources.Reference_32x32
        Me.cgpnlReference.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlReference.HeaderText = "Reference"
        Me.cgpnlReference.LabelFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlReference.Location = New System.Drawing.Point(0, 140)
        Me.cgpnlReference.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlReference.Name = "cgpnlReference"
        Me.cgpnlReference.ShowFooter = False
        Me.cgpnlReference.Size = New System.Drawing.Size(194, 64)
        Me.cgpnlReference.TabIndex = 1
        Me.cgpnlReference.Text = "Reference"
        Me.cgpnlReference.WatermarkBounds = New System.Drawing.Rectangle(74, -39, 68, 68)
        '
        'cgpnlPortfolio
        '
        Me.cgpnlPortfolio.BackColor = System.Drawing.Color.Transparent
        Me.cgpnlPortfolio.BodyBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.BodyBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.BorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlPortfolio.BorderWidth = 1
        Me.cgpnlPortfolio.Controls.Add(Me.clEnvLibrary)
        Me.cgpnlPortfolio.Controls.Add(Me.clPortfolioProjects)
        Me.cgpnlPortfolio.Dock = System.Windows.Forms.DockStyle.Top
        Me.cgpnlPortfolio.ExpandedHeight = 140
        Me.cgpnlPortfolio.ExpandedWidth = 194
        Me.cgpnlPortfolio.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlPortfolio.FooterBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.FooterBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.White, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.None, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.FooterFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cgpnlPortfolio.FooterImage = CType(resources.GetObject("cgpnlPortfolio.FooterImage"), System.Drawing.Image)
        Me.cgpnlPortfolio.FooterLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.FooterText = "Footer text"
        Me.cgpnlPortfolio.FooterTextCollapsed = "Collapsed footer text"
        Me.cgpnlPortfolio.HeaderBorderPen = New ICreate.Controls.Bars.PenDefinition(System.Drawing.Color.SteelBlue, CType(255, Byte))
        Me.cgpnlPortfolio.HeaderBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.InternalGradient, System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), ICreate.Controls.Bars.FadeDirection.[Horizontal], System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer)), CType(255, Byte), System.Drawing.Color.White, CType(255, Byte))
        Me.cgpnlPortfolio.HeaderFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlPortfolio.HeaderImage = My.Resources.Resources.My_Portfolio_32x32
        Me.cgpnlPortfolio.HeaderLineBrush = New ICreate.Controls.Bars.BrushDefinition(ICreate.Controls.Bars.BrushStyle.Solid, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte), ICreate.Controls.Bars.FadeDirection.Vertical, System.Drawing.Color.Empty, CType(255, Byte), System.Drawing.Color.Empty, CType(255, Byte))
        Me.cgpnlPortfolio.HeaderText = "Portfolio"
        Me.cgpnlPortfolio.LabelFont = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cgpnlPortfolio.Location = New System.Drawing.Point(0, 0)
        Me.cgpnlPortfolio.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cgpnlPortfolio.Name = "cgpnlPortfolio"
        Me.cgpnlPortfolio.ShowFooter = False
        Me.cgpnlPortfolio.Size = New System.Drawing.Size(194, 140)
        Me.cgpnlPortfolio.TabIndex = 0
        Me.cgpnlPortfolio.Text = "Portfolio"
        Me.cgpnlPortfolio.WatermarkBounds = New System.Drawing.Rectangle(115, 77, 68, 68)
        '
        'clEnvLibrary
        '
        Me.cgpnlPortfolio.SetHideHighlight(Me.clEnvLibrary, False)
        Me.clEnvLibrary.Image = CType(resources.GetObject("clEnvLibrary.Image"), System.Drawing.Image)
        Me.cgpnlPortfolio.SetInvisible(Me.clEnvLibrary, False)
        Me.cgpnlPortfolio.SetLabel(Me.clEnvLibrary, My.Resources.Resources.CERT_LEVEL_NONE)
        Me.clEnvLibrary.Location = New System.Drawing.Point(0, 80)
        Me.clEnvLibrary.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clEnvLibrary.Name = "clEnvLibrary"
        Me.clEnvLibrary.Size = New System.Drawing.Size(145, 42)
        Me.clEnvLibrary.TabIndex = 1
        Me.clEnvLibrary.Text = "Environments Library"
        Me.clEnvLibrary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clEnvLibrary.TextJustification = ICreate.Controls.Bars.Justification.Near
        Me.cgpnlPortfolio.SetTextOnFooter(Me.clEnvLibrary, My.Resources.Resources.CERT_LEVEL_NONE)
        '
        'clPortfolioProjects
        '
        Me.cgpnlPortfolio.SetHideHighlight(Me.clPortfolioProjects, False)
        Me.clPortfolioProjects.Image = My.Resources.Resources.My_Portfolio_32x32
        Me.cgpnlPortfolio.SetInvisible(Me.clPortfolioProjects, False)
        Me.cgpnlPortfolio.SetLabel(Me.clPortfolioProjects, My.Resources.Resources.CERT_LEVEL_NONE)
        Me.clPortfolioProjects.Location = New System.Drawing.Point(0, 34)
        Me.clPortfolioProjects.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.clPortfolioProjects.Name = "clPortfolioProjects"
        Me.clPortfolioProjects.Size = New System.Drawing.Size(111, 52)
        Me.clPortfolioProjects.TabIndex = 0
        Me.clPortfolioProjects.Text = "My Portfolio"
        Me.clPortfolioProjects.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.clPortfolioProjects.TextJustification = ICreate.Controls.Bars.Justification.Near
        Me.cgpnlPortfolio.SetTextOnFooter(Me.clPortfolioProjects, My.Resources.Resources.CERT_LEVEL_NONE)
        '
        'frmCommandBar
        '
        Me.AutoHidePortion = 200.0R
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(194, 669)
        Me.Controls.Add(Me.pnlCommandBar)
        Me.DefaultFloatingSize = New System.Drawing.Size(212, 712)
        Me.DockAreas = CType(((WeifenLuo.WinFormsUI.Docking.DockAreas.DockLeft Or WeifenLuo.WinFormsUI.Docking.DockAreas.DockRight) _
            Or WeifenLuo.WinFormsUI.Docking.DockAreas.Float), WeifenLuo.WinFormsUI.Docking.DockAreas)
        Me.HideOnClose = True
        Me.Name = "frmCommandBar"
        Me.ShowHint = WeifenLuo.WinFormsUI.Docking.DockState.DockLeft
        Me.TabText = "Command Bar"
        Me.Text = "Command Bar"
        Me.ToolTipText = "Command Bar"
        Me.pnlCommandBar.ResumeLayout(False)
        CType(Me.cgpnlTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cgpnlTools.ResumeLayout(False)
        CType(Me.clToolsOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clCheckforUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlReports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlDesigners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlPlanning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlEnvironmental, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnPerformanceSizing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlModeling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlReference, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cgpnlPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cgpnlPortfolio.ResumeLayout(False)
        CType(Me.clEnvLibrary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.clPortfolioProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlCommandBar As System.Windows.Forms.Panel
    Friend WithEvents cgpnlPortfolio As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents clPortfolioProjects As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clEnvLibrary As ICreate.Controls.Bars.CommandLink
    Friend WithEvents cgpnlPlanning As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnlTools As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents clToolsOptions As ICreate.Controls.Bars.CommandLink
    Friend WithEvents clCheckforUpdates As ICreate.Controls.Bars.CommandLink
    Friend WithEvents cgpnlReference As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnlReports As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnlDesigners As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnlEnvironmental As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnPerformanceSizing As ICreate.Controls.Bars.CollapsingGroupPanel
    Friend WithEvents cgpnlModeling As ICreate.Controls.Bars.CollapsingGroupPanel
End Class
