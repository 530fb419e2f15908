<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorWarning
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErrorWarning))
        Me.ButtonAdv_Errors = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonAdv_Warnings = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ErrorNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MyIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Controller = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ObjName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListDataTableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Button_Refresh = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListDataTableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonAdv_Errors
        '
        Me.ButtonAdv_Errors.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2007
        Me.ButtonAdv_Errors.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Office2007Button
        Me.ButtonAdv_Errors.Image = My.Resources.Resource1.Error_Round_Red_16_n_p8
        Me.ButtonAdv_Errors.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdv_Errors.Location = New System.Drawing.Point(10, 3)
        Me.ButtonAdv_Errors.Name = "ButtonAdv_Errors"
        Me.ButtonAdv_Errors.PushButton = True
        Me.ButtonAdv_Errors.Size = New System.Drawing.Size(99, 25)
        Me.ButtonAdv_Errors.TabIndex = 1
        Me.ButtonAdv_Errors.Text = "Errors"
        Me.ButtonAdv_Errors.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdv_Errors.UseVisualStyle = True
        '
        'ButtonAdv_Warnings
        '
        Me.ButtonAdv_Warnings.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2007
        Me.ButtonAdv_Warnings.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.Office2007Button
        Me.ButtonAdv_Warnings.Image = My.Resources.Resource1.Alert_or_Warning_1_16_n_p
        Me.ButtonAdv_Warnings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdv_Warnings.Location = New System.Drawing.Point(125, 3)
        Me.ButtonAdv_Warnings.Margin = New System.Windows.Forms.Padding(12, 3, 12, 3)
        Me.ButtonAdv_Warnings.Name = "ButtonAdv_Warnings"
        Me.ButtonAdv_Warnings.PushButton = True
        Me.ButtonAdv_Warnings.Size = New System.Drawing.Size(99, 25)
        Me.ButtonAdv_Warnings.TabIndex = 2
        Me.ButtonAdv_Warnings.Text = "Warnings"
        Me.ButtonAdv_Warnings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdv_Warnings.UseVisualStyle = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ErrorNumber, Me.MyIcon, Me.Description, Me.Controller, Me.ObjName, Me.Type, Me.ID})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView1.Location = New System.Drawing.Point(0, 38)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 25
        Me.DataGridView1.Size = New System.Drawing.Size(866, 237)
        Me.DataGridView1.TabIndex = 3
        '
        'ErrorNumber
        '
        Me.ErrorNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.ErrorNumber.HeaderText = ""
        Me.ErrorNumber.Name = "ErrorNumber"
        Me.ErrorNumber.ReadOnly = True
        Me.ErrorNumber.Width = 5
        '
        'MyIcon
        '
        Me.MyIcon.HeaderText = ""
        Me.MyIcon.Name = "MyIcon"
        Me.MyIcon.ReadOnly = True
        Me.MyIcon.Width = 25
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
        Me.Controller.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Controller.HeaderText = "Controller"
        Me.Controller.Name = "Controller"
        Me.Controller.ReadOnly = True
        Me.Controller.Width = 88
        '
        'ObjName
        '
        Me.ObjName.HeaderText = "Name"
        Me.ObjName.Name = "ObjName"
        Me.ObjName.ReadOnly = True
        '
        'Type
        '
        Me.Type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        Me.Type.Width = 61
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.Location = New System.Drawing.Point(0, 195)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(490, 118)
        Me.ListView1.TabIndex = 4
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Visible = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Description"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Controller"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        '
        'ListDataTableBindingSource
        '
        Me.ListDataTableBindingSource.DataSource = GetType(CalreRix.ErrorList.ListDataTable)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Cog 2 16 h p.png")
        Me.ImageList1.Images.SetKeyName(1, "Server 16 h p.png")
        Me.ImageList1.Images.SetKeyName(2, "Database 16 h p.png")
        Me.ImageList1.Images.SetKeyName(3, "Hard Disk Drive 16 h p.png")
        Me.ImageList1.Images.SetKeyName(4, "Calculator 16 h p.png")
        Me.ImageList1.Images.SetKeyName(5, "TraditionalVol 16x16.png")
        Me.ImageList1.Images.SetKeyName(6, "Aggregate 16x16.png")
        Me.ImageList1.Images.SetKeyName(7, "FlexVol 16x16.png")
        Me.ImageList1.Images.SetKeyName(8, "Lun 16x16.png")
        Me.ImageList1.Images.SetKeyName(9, "Pin Black 16 h p.png")
        Me.ImageList1.Images.SetKeyName(10, "Pin Red 16 h p.png")
        Me.ImageList1.Images.SetKeyName(11, "Pin Blue 16 h p.png")
        Me.ImageList1.Images.SetKeyName(12, "Pin Green 16 h p.png")
        Me.ImageList1.Images.SetKeyName(13, "MetaLun 16x16.png")
        Me.ImageList1.Images.SetKeyName(14, "Pie Chart 3-way Split 16 h p.png")
        Me.ImageList1.Images.SetKeyName(15, "Line Graph 16 h p.png")
        Me.ImageList1.Images.SetKeyName(16, "Folder Closed Flat 16 n i32.ico")
        Me.ImageList1.Images.SetKeyName(17, "Folder Open Flat 16 n i32.ico")
        Me.ImageList1.Images.SetKeyName(18, "Triangle Blue 16 h p.png")
        Me.ImageList1.Images.SetKeyName(19, "Pencil and Document 16 h p.png")
        Me.ImageList1.Images.SetKeyName(20, "Appointment 16 h p.png")
        Me.ImageList1.Images.SetKeyName(21, "Floppy Disk Drive 16 h p.png")
        Me.ImageList1.Images.SetKeyName(22, "User Group 1 16 h p.png")
        Me.ImageList1.Images.SetKeyName(23, "Stopwatch 16 h p.png")
        Me.ImageList1.Images.SetKeyName(24, "Report - Pie Chart 16 h p.png")
        Me.ImageList1.Images.SetKeyName(25, "User Group 1 16 h p.png")
        Me.ImageList1.Images.SetKeyName(26, "World Wide Web 16 h p.png")
        Me.ImageList1.Images.SetKeyName(27, "Office Block 16 h p.png")
        Me.ImageList1.Images.SetKeyName(28, "User 3 16 h p.png")
        Me.ImageList1.Images.SetKeyName(29, "Hard Hat Male 16 h p.png")
        Me.ImageList1.Images.SetKeyName(30, "White Coat Male 16 h p.png")
        Me.ImageList1.Images.SetKeyName(31, "Spy with Hat 16 h p.png")
        Me.ImageList1.Images.SetKeyName(32, "Note 16 h p.png")
        Me.ImageList1.Images.SetKeyName(33, "CylinderF.png")
        Me.ImageList1.Images.SetKeyName(34, "CylinderQ.png")
        Me.ImageList1.Images.SetKeyName(35, "Exclamation Red 16 n p8.png")
        Me.ImageList1.Images.SetKeyName(36, "Error Round Red 16 n p8.png")
        Me.ImageList1.Images.SetKeyName(37, "Alert or Warning 1 16 n p8.png")
        '
        'Button_Refresh
        '
        Me.Button_Refresh.Location = New System.Drawing.Point(713, 3)
        Me.Button_Refresh.Name = "Button_Refresh"
        Me.Button_Refresh.Size = New System.Drawing.Size(139, 25)
        Me.Button_Refresh.TabIndex = 5
        Me.Button_Refresh.Text = "Refresh Error Count"
        Me.Button_Refresh.UseVisualStyleBackColor = True
        '
        'frmErrorWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 275)
        Me.Controls.Add(Me.Button_Refresh)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonAdv_Warnings)
        Me.Controls.Add(Me.ButtonAdv_Errors)
        Me.Controls.Add(Me.ListView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "frmErrorWarning"
        Me.Text = "Errors and Warnings"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListDataTableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonAdv_Errors As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv_Warnings As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListDataTableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ErrorNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MyIcon As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Controller As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ObjName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Refresh As System.Windows.Forms.Button
End Class
