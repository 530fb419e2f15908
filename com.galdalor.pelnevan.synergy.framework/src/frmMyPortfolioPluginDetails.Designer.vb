<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMyPortfolioPluginDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNodeAdvStyleInfo2 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo3 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMyPortfolioPluginDetails))
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabSelections = New System.Windows.Forms.TabPage()
        Me.tvSelections = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.tvResults = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.tabMetaData = New System.Windows.Forms.TabPage()
        Me.gridMetaData = New System.Windows.Forms.DataGridView()
        Me.tabModel = New System.Windows.Forms.TabPage()
        Me.wbXmlViewer = New System.Windows.Forms.WebBrowser()
        Me.layoutMain = New System.Windows.Forms.TableLayoutPanel()
        Me.chkDisplayHiddenData = New System.Windows.Forms.CheckBox()
        Me.mnuPluginDetails = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPluginDetailsCopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabControl.SuspendLayout()
        Me.tabSelections.SuspendLayout()
        CType(Me.tvSelections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabResults.SuspendLayout()
        CType(Me.tvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMetaData.SuspendLayout()
        CType(Me.gridMetaData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabModel.SuspendLayout()
        Me.layoutMain.SuspendLayout()
        Me.mnuPluginDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabControl.Controls.Add(Me.tabSelections)
        Me.tabControl.Controls.Add(Me.tabResults)
        Me.tabControl.Controls.Add(Me.tabMetaData)
        Me.tabControl.Controls.Add(Me.tabModel)
        Me.tabControl.Location = New System.Drawing.Point(3, 3)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(610, 613)
        Me.tabControl.TabIndex = 0
        '
        'tabSelections
        '
        Me.tabSelections.Controls.Add(Me.tvSelections)
        Me.tabSelections.Location = New System.Drawing.Point(4, 25)
        Me.tabSelections.Name = "tabSelections"
        Me.tabSelections.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSelections.Size = New System.Drawing.Size(602, 584)
        Me.tabSelections.TabIndex = 0
        Me.tabSelections.Text = "Selections"
        Me.tabSelections.UseVisualStyleBackColor = True
        '
        'tvSelections
        '
        TreeNodeAdvStyleInfo2.EnsureDefaultOptionedChild = True
        Me.tvSelections.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo2)})
        Me.tvSelections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvSelections.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvSelections.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.tvSelections.HelpTextControl.Name = "helpText"
        Me.tvSelections.HelpTextControl.Size = New System.Drawing.Size(63, 19)
        Me.tvSelections.HelpTextControl.TabIndex = 0
        Me.tvSelections.HelpTextControl.Text = "help text"
        Me.tvSelections.Location = New System.Drawing.Point(3, 3)
        Me.tvSelections.Name = "tvSelections"
        Me.tvSelections.Size = New System.Drawing.Size(596, 578)
        Me.tvSelections.TabIndex = 0
        Me.tvSelections.Text = "TreeViewAdv1"
        Me.tvSelections.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.tvSelections.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvSelections.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.tvSelections.ToolTipControl.Name = "toolTip"
        Me.tvSelections.ToolTipControl.Size = New System.Drawing.Size(53, 19)
        Me.tvSelections.ToolTipControl.TabIndex = 1
        Me.tvSelections.ToolTipControl.Text = "toolTip"
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tvResults)
        Me.tabResults.Location = New System.Drawing.Point(4, 25)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResults.Size = New System.Drawing.Size(602, 584)
        Me.tabResults.TabIndex = 1
        Me.tabResults.Text = "Results"
        Me.tabResults.UseVisualStyleBackColor = True
        '
        'tvResults
        '
        TreeNodeAdvStyleInfo3.EnsureDefaultOptionedChild = True
        Me.tvResults.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo3)})
        Me.tvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvResults.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvResults.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.tvResults.HelpTextControl.Name = "helpText"
        Me.tvResults.HelpTextControl.Size = New System.Drawing.Size(63, 19)
        Me.tvResults.HelpTextControl.TabIndex = 0
        Me.tvResults.HelpTextControl.Text = "help text"
        Me.tvResults.Location = New System.Drawing.Point(3, 3)
        Me.tvResults.Name = "tvResults"
        Me.tvResults.Size = New System.Drawing.Size(596, 578)
        Me.tvResults.TabIndex = 0
        Me.tvResults.Text = "TreeViewAdv1"
        Me.tvResults.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.tvResults.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvResults.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.tvResults.ToolTipControl.Name = "toolTip"
        Me.tvResults.ToolTipControl.Size = New System.Drawing.Size(53, 19)
        Me.tvResults.ToolTipControl.TabIndex = 1
        Me.tvResults.ToolTipControl.Text = "toolTip"
        '
        'tabMetaData
        '
        Me.tabMetaData.Controls.Add(Me.gridMetaData)
        Me.tabMetaData.Location = New System.Drawing.Point(4, 22)
        Me.tabMetaData.Name = "tabMetaData"
        Me.tabMetaData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMetaData.Size = New System.Drawing.Size(602, 590)
        Me.tabMetaData.TabIndex = 2
        Me.tabMetaData.Text = "Metadata"
        Me.tabMetaData.UseVisualStyleBackColor = True
        '
        'gridMetaData
        '
        Me.gridMetaData.AllowUserToAddRows = False
        Me.gridMetaData.AllowUserToDeleteRows = False
        Me.gridMetaData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.gridMetaData.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridMetaData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridMetaData.ColumnHeadersVisible = False
        Me.gridMetaData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMetaData.Location = New System.Drawing.Point(3, 3)
        Me.gridMetaData.Name = "gridMetaData"
        Me.gridMetaData.ReadOnly = True
        Me.gridMetaData.RowHeadersVisible = False
        Me.gridMetaData.RowTemplate.Height = 24
        Me.gridMetaData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridMetaData.Size = New System.Drawing.Size(596, 584)
        Me.gridMetaData.TabIndex = 0
        '
        'tabModel
        '
        Me.tabModel.Controls.Add(Me.wbXmlViewer)
        Me.tabModel.Location = New System.Drawing.Point(4, 22)
        Me.tabModel.Name = "tabModel"
        Me.tabModel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabModel.Size = New System.Drawing.Size(602, 590)
        Me.tabModel.TabIndex = 3
        Me.tabModel.Text = "Model"
        Me.tabModel.UseVisualStyleBackColor = True
        '
        'wbXmlViewer
        '
        Me.wbXmlViewer.AllowNavigation = False
        Me.wbXmlViewer.AllowWebBrowserDrop = False
        Me.wbXmlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbXmlViewer.IsWebBrowserContextMenuEnabled = False
        Me.wbXmlViewer.Location = New System.Drawing.Point(3, 3)
        Me.wbXmlViewer.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbXmlViewer.Name = "wbXmlViewer"
        Me.wbXmlViewer.Size = New System.Drawing.Size(596, 578)
        Me.wbXmlViewer.TabIndex = 0
        Me.wbXmlViewer.WebBrowserShortcutsEnabled = False
        '
        'layoutMain
        '
        Me.layoutMain.ColumnCount = 1
        Me.layoutMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutMain.Controls.Add(Me.tabControl, 0, 0)
        Me.layoutMain.Controls.Add(Me.chkDisplayHiddenData, 0, 1)
        Me.layoutMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutMain.Location = New System.Drawing.Point(0, 0)
        Me.layoutMain.Name = "layoutMain"
        Me.layoutMain.RowCount = 2
        Me.layoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.layoutMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.layoutMain.Size = New System.Drawing.Size(616, 645)
        Me.layoutMain.TabIndex = 1
        '
        'chkDisplayHiddenData
        '
        Me.chkDisplayHiddenData.AutoSize = True
        Me.chkDisplayHiddenData.Location = New System.Drawing.Point(3, 622)
        Me.chkDisplayHiddenData.Name = "chkDisplayHiddenData"
        Me.chkDisplayHiddenData.Size = New System.Drawing.Size(141, 20)
        Me.chkDisplayHiddenData.TabIndex = 1
        Me.chkDisplayHiddenData.Text = "Display hidden data"
        Me.chkDisplayHiddenData.UseVisualStyleBackColor = True
        '
        'mnuPluginDetails
        '
        Me.mnuPluginDetails.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPluginDetailsCopyToClipboard})
        Me.mnuPluginDetails.Name = "ContextMenuStrip1"
        Me.mnuPluginDetails.Size = New System.Drawing.Size(161, 48)
        '
        'mnuPluginDetailsCopyToClipboard
        '
        Me.mnuPluginDetailsCopyToClipboard.Image = CType(resources.GetObject("mnuPluginDetailsCopyToClipboard.Image"), System.Drawing.Image)
        Me.mnuPluginDetailsCopyToClipboard.Name = "mnuPluginDetailsCopyToClipboard"
        Me.mnuPluginDetailsCopyToClipboard.Size = New System.Drawing.Size(160, 22)
        Me.mnuPluginDetailsCopyToClipboard.Text = "Copy to Clipboard"
        '
        'frmMyPortfolioPluginDetails
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(616, 645)
        Me.Controls.Add(Me.layoutMain)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMyPortfolioPluginDetails"
        Me.Text = "frmMyPortfolioPluginDetails"
        Me.tabControl.ResumeLayout(False)
        Me.tabSelections.ResumeLayout(False)
        CType(Me.tvSelections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabResults.ResumeLayout(False)
        CType(Me.tvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMetaData.ResumeLayout(False)
        CType(Me.gridMetaData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabModel.ResumeLayout(False)
        Me.layoutMain.ResumeLayout(False)
        Me.layoutMain.PerformLayout()
        Me.mnuPluginDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabSelections As System.Windows.Forms.TabPage
    Friend WithEvents tabResults As System.Windows.Forms.TabPage
    Friend WithEvents tvSelections As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents tabMetaData As System.Windows.Forms.TabPage
    Friend WithEvents tvResults As Syncfusion.Windows.Forms.Tools.TreeViewAdv
    Friend WithEvents gridMetaData As System.Windows.Forms.DataGridView
    Friend WithEvents layoutMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkDisplayHiddenData As System.Windows.Forms.CheckBox
    Friend WithEvents tabModel As System.Windows.Forms.TabPage
    Friend WithEvents wbXmlViewer As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuPluginDetails As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPluginDetailsCopyToClipboard As System.Windows.Forms.ToolStripMenuItem
End Class
