<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class UserControl_Warnings
    Inherits SDSBaseUserControl
    
    'UserControl overrides dispose to clean up the component list.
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonAdv_Warnings = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonAdv_Errors = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Controller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjectType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Description, Me.Controller, Me.ObjectName, Me.ObjectType})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(731, 125)
        Me.DataGridView1.TabIndex = 2
        '
        'ButtonAdv_Warnings
        '
        Me.ButtonAdv_Warnings.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_Warnings.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.FlatFlat
        Me.ButtonAdv_Warnings.Location = New System.Drawing.Point(84, 0)
        Me.ButtonAdv_Warnings.Name = "ButtonAdv_Warnings"
        Me.ButtonAdv_Warnings.PushButton = True
        Me.ButtonAdv_Warnings.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdv_Warnings.TabIndex = 3
        Me.ButtonAdv_Warnings.Text = "Warnings"
        Me.ButtonAdv_Warnings.UseVisualStyle = True
        '
        'ButtonAdv_Errors
        '
        Me.ButtonAdv_Errors.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_Errors.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.FlatFlat
        Me.ButtonAdv_Errors.Location = New System.Drawing.Point(3, 0)
        Me.ButtonAdv_Errors.Name = "ButtonAdv_Errors"
        Me.ButtonAdv_Errors.PushButton = True
        Me.ButtonAdv_Errors.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdv_Errors.TabIndex = 4
        Me.ButtonAdv_Errors.Text = "Errors"
        Me.ButtonAdv_Errors.UseVisualStyle = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(731, 125)
        Me.Panel1.TabIndex = 5
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'Controller
        '
        Me.Controller.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Controller.HeaderText = "Controller"
        Me.Controller.Name = "Controller"
        Me.Controller.ReadOnly = True
        Me.Controller.Width = 76
        '
        'ObjectName
        '
        Me.ObjectName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ObjectName.HeaderText = "Object Name"
        Me.ObjectName.Name = "ObjectName"
        Me.ObjectName.ReadOnly = True
        Me.ObjectName.Width = 94
        '
        'ObjectType
        '
        Me.ObjectType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ObjectType.HeaderText = "Object Type"
        Me.ObjectType.Name = "ObjectType"
        Me.ObjectType.ReadOnly = True
        Me.ObjectType.Width = 90
        '
        'UserControl_Warnings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ButtonAdv_Errors)
        Me.Controls.Add(Me.ButtonAdv_Warnings)
        Me.Name = "UserControl_Warnings"
        Me.Size = New System.Drawing.Size(731, 154)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAdv_Warnings As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv_Errors As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Controller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObjectName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObjectType As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
