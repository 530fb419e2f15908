<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdHocCapacityVisualizerPrint
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tcPrint = New System.Windows.Forms.TabControl()
        Me.tpReport = New System.Windows.Forms.TabPage()
        Me.tbNumbers = New System.Windows.Forms.TextBox()
        Me.tpTree = New System.Windows.Forms.TabPage()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.tpCharts = New System.Windows.Forms.TabPage()
        Me.layoutCharts = New System.Windows.Forms.TableLayoutPanel()
        Me.ppvDiskAllocations = New System.Windows.Forms.PrintPreviewControl()
        Me.ppvCapacity = New System.Windows.Forms.PrintPreviewControl()
        Me.ppvCapacityAllocations = New System.Windows.Forms.PrintPreviewControl()
        Me.ppvEfficiency = New System.Windows.Forms.PrintPreviewControl()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.tcPrint.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tcPrint.Controls.Add(Me.tpReport)
        Me.tcPrint.Controls.Add(Me.tpTree)
        Me.tcPrint.Controls.Add(Me.tpCharts)
        Me.tcPrint.Location = New System.Drawing.Point(12, 12)
        Me.tcPrint.Name = "tcPrint"
        Me.tcPrint.Size = New System.Drawing.Size(600, 400)
        Me.tpReport.Controls.Add(Me.tbNumbers)
        Me.tpReport.Name = "tpReport"
        Me.tpReport.Text = "Report"
        Me.tbNumbers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbNumbers.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.tbNumbers.Multiline = True
        Me.tbNumbers.Name = "tbNumbers"
        Me.tbNumbers.ReadOnly = True
        Me.tbNumbers.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbNumbers.WordWrap = False
        Me.tpTree.Controls.Add(Me.TreeView1)
        Me.tpTree.Name = "tpTree"
        Me.tpTree.Text = "Specifications"
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Name = "TreeView1"
        Me.tpCharts.Controls.Add(Me.layoutCharts)
        Me.tpCharts.Name = "tpCharts"
        Me.tpCharts.Text = "Charts"
        Me.layoutCharts.ColumnCount = 2
        Me.layoutCharts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutCharts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutCharts.RowCount = 2
        Me.layoutCharts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutCharts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layoutCharts.Controls.Add(Me.ppvDiskAllocations, 0, 0)
        Me.layoutCharts.Controls.Add(Me.ppvCapacity, 1, 0)
        Me.layoutCharts.Controls.Add(Me.ppvCapacityAllocations, 0, 1)
        Me.layoutCharts.Controls.Add(Me.ppvEfficiency, 1, 1)
        Me.layoutCharts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutCharts.Name = "layoutCharts"
        Me.ppvDiskAllocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppvDiskAllocations.Name = "ppvDiskAllocations"
        Me.ppvCapacity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppvCapacity.Name = "ppvCapacity"
        Me.ppvCapacityAllocations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppvCapacityAllocations.Name = "ppvCapacityAllocations"
        Me.ppvEfficiency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppvEfficiency.Name = "ppvEfficiency"
        Me.btnPrint.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(456, 420)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print..."
        Me.btnClose.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(537, 420)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(624, 455)
        Me.Controls.Add(Me.tcPrint)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmAdHocCapacityVisualizerPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ad Hoc Capacity Visualizer: Report"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents tcPrint As System.Windows.Forms.TabControl
    Friend WithEvents tpReport As System.Windows.Forms.TabPage
    Friend WithEvents tbNumbers As System.Windows.Forms.TextBox
    Friend WithEvents tpTree As System.Windows.Forms.TabPage
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents tpCharts As System.Windows.Forms.TabPage
    Friend WithEvents layoutCharts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ppvDiskAllocations As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ppvCapacity As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ppvCapacityAllocations As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ppvEfficiency As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
