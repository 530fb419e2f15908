<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjects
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
        Me.components = New System.ComponentModel.Container()
        Me.tsProjects = New System.Windows.Forms.ToolStrip()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnNewFolder = New System.Windows.Forms.ToolStripButton()
        Me.btnNewSolution = New System.Windows.Forms.ToolStripButton()
        Me.btnOpen = New System.Windows.Forms.ToolStripButton()
        Me.btnDelete = New System.Windows.Forms.ToolStripButton()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.tvProjects = New System.Windows.Forms.TreeView()
        Me.pnlDetails = New System.Windows.Forms.Panel()
        Me.pnlDetailsHeader = New System.Windows.Forms.Panel()
        Me.lblDetailsTitle = New System.Windows.Forms.Label()
        Me.pbDetailsIcon = New System.Windows.Forms.PictureBox()
        Me.tmrBackup = New System.Windows.Forms.Timer(Me.components)
        Me.tsProjects.SuspendLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.pnlDetailsHeader.SuspendLayout()
        CType(Me.pbDetailsIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsProjects
        '
        Me.tsProjects.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSave, Me.btnNewFolder, Me.btnNewSolution, Me.btnOpen, Me.btnDelete})
        Me.tsProjects.Location = New System.Drawing.Point(0, 0)
        Me.tsProjects.Name = "tsProjects"
        Me.tsProjects.Size = New System.Drawing.Size(800, 25)
        Me.tsProjects.TabIndex = 0
        '
        'btnSave
        '
        Me.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnSave.Enabled = False
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "Save"
        Me.btnSave.ToolTipText = "Save 'My Portfolio'"
        '
        'btnNewFolder
        '
        Me.btnNewFolder.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNewFolder.Name = "btnNewFolder"
        Me.btnNewFolder.Text = "New Folder"
        '
        'btnNewSolution
        '
        Me.btnNewSolution.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnNewSolution.Name = "btnNewSolution"
        Me.btnNewSolution.Text = "New Solution"
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOpen.Enabled = False
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Text = "Open"
        Me.btnOpen.ToolTipText = "Open the data in its plug-in"
        '
        'btnDelete
        '
        Me.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnDelete.Enabled = False
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Text = "Delete"
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 25)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.tvProjects)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.pnlDetails)
        Me.scMain.Panel2.Controls.Add(Me.pnlDetailsHeader)
        Me.scMain.Size = New System.Drawing.Size(800, 575)
        Me.scMain.SplitterDistance = 280
        Me.scMain.TabIndex = 1
        '
        'tvProjects
        '
        Me.tvProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvProjects.HideSelection = False
        Me.tvProjects.LabelEdit = True
        Me.tvProjects.Location = New System.Drawing.Point(0, 0)
        Me.tvProjects.Name = "tvProjects"
        Me.tvProjects.Size = New System.Drawing.Size(280, 575)
        Me.tvProjects.TabIndex = 0
        '
        'pnlDetails
        '
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(0, 56)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(516, 519)
        Me.pnlDetails.TabIndex = 1
        '
        'pnlDetailsHeader
        '
        Me.pnlDetailsHeader.Controls.Add(Me.lblDetailsTitle)
        Me.pnlDetailsHeader.Controls.Add(Me.pbDetailsIcon)
        Me.pnlDetailsHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetailsHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlDetailsHeader.Name = "pnlDetailsHeader"
        Me.pnlDetailsHeader.Size = New System.Drawing.Size(516, 56)
        Me.pnlDetailsHeader.TabIndex = 0
        '
        'lblDetailsTitle
        '
        Me.lblDetailsTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDetailsTitle.Location = New System.Drawing.Point(60, 16)
        Me.lblDetailsTitle.Name = "lblDetailsTitle"
        Me.lblDetailsTitle.Size = New System.Drawing.Size(450, 24)
        Me.lblDetailsTitle.TabIndex = 1
        '
        'pbDetailsIcon
        '
        Me.pbDetailsIcon.Location = New System.Drawing.Point(4, 4)
        Me.pbDetailsIcon.Name = "pbDetailsIcon"
        Me.pbDetailsIcon.Size = New System.Drawing.Size(48, 48)
        Me.pbDetailsIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbDetailsIcon.TabIndex = 0
        Me.pbDetailsIcon.TabStop = False
        '
        'frmProjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.scMain)
        Me.Controls.Add(Me.tsProjects)
        Me.Name = "frmProjects"
        Me.Text = "My Portfolio"
        Me.tsProjects.ResumeLayout(False)
        Me.tsProjects.PerformLayout()
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.pnlDetailsHeader.ResumeLayout(False)
        CType(Me.pbDetailsIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsProjects As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewFolder As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewSolution As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents tvProjects As System.Windows.Forms.TreeView
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents pnlDetailsHeader As System.Windows.Forms.Panel
    Friend WithEvents lblDetailsTitle As System.Windows.Forms.Label
    Friend WithEvents pbDetailsIcon As System.Windows.Forms.PictureBox
    Friend WithEvents tmrBackup As System.Windows.Forms.Timer
End Class
