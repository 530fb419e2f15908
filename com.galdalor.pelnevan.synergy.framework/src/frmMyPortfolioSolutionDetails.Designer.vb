<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMyPortfolioSolutionDetails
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
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabContents = New System.Windows.Forms.TabPage()
        Me.lvContents = New System.Windows.Forms.ListView()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.colKind = New System.Windows.Forms.ColumnHeader()
        Me.tabControl.SuspendLayout()
        Me.tabContents.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.tabContents)
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabControl.Location = New System.Drawing.Point(0, 0)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(600, 500)
        Me.tabControl.TabIndex = 0
        '
        'tabContents
        '
        Me.tabContents.Controls.Add(Me.lvContents)
        Me.tabContents.Location = New System.Drawing.Point(4, 22)
        Me.tabContents.Name = "tabContents"
        Me.tabContents.Padding = New System.Windows.Forms.Padding(3)
        Me.tabContents.Size = New System.Drawing.Size(592, 474)
        Me.tabContents.TabIndex = 0
        Me.tabContents.Text = "Contents"
        Me.tabContents.UseVisualStyleBackColor = True
        '
        'lvContents
        '
        Me.lvContents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colKind})
        Me.lvContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvContents.FullRowSelect = True
        Me.lvContents.Location = New System.Drawing.Point(3, 3)
        Me.lvContents.Name = "lvContents"
        Me.lvContents.Size = New System.Drawing.Size(586, 468)
        Me.lvContents.TabIndex = 0
        Me.lvContents.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 320
        '
        'colKind
        '
        Me.colKind.Text = "Kind"
        Me.colKind.Width = 220
        '
        'frmMyPortfolioSolutionDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 500)
        Me.Controls.Add(Me.tabControl)
        Me.Name = "frmMyPortfolioSolutionDetails"
        Me.Text = "Solution Details"
        Me.tabControl.ResumeLayout(False)
        Me.tabContents.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabContents As System.Windows.Forms.TabPage
    Friend WithEvents lvContents As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colKind As System.Windows.Forms.ColumnHeader
End Class
