<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_VSeriesDisks
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboController = New System.Windows.Forms.ComboBox()
        Me.lblDrivesCount = New System.Windows.Forms.Label()
        Me.nudDrivesCount = New System.Windows.Forms.NumericUpDown()
        Me.lblController = New System.Windows.Forms.Label()
        Me.Button_Add = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Unit = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RB_ZCS = New System.Windows.Forms.RadioButton()
        Me.RB_BCS = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Vendor = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.VSeriesLUNIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VendorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VSeriesLunNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VSeriesLunSizeMBDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckSumTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ONTAPSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DrivesCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VSeriesLUNBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblMaxLunCount = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudDrivesCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VSeriesLUNBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblMaxLunCount)
        Me.GroupBox1.Controls.Add(Me.cboController)
        Me.GroupBox1.Controls.Add(Me.lblDrivesCount)
        Me.GroupBox1.Controls.Add(Me.nudDrivesCount)
        Me.GroupBox1.Controls.Add(Me.lblController)
        Me.GroupBox1.Controls.Add(Me.Button_Add)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Unit)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_Size)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Vendor)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(603, 159)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Storage Array LUN Definition"
        '
        'cboController
        '
        Me.cboController.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cboController.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboController.FormattingEnabled = True
        Me.cboController.Items.AddRange(New Object() {"3PAR", "EMC", "Fujitsu", "HDS", "IBM DS4x00", "IBM DS5x00", "IBM DS8x00 (1000^3)", "IBM DS8x00 (1024^3)", "IBM ESS", "Enginio", "HP EVA"})
        Me.cboController.Location = New System.Drawing.Point(156, 21)
        Me.cboController.Name = "cboController"
        Me.cboController.Size = New System.Drawing.Size(181, 24)
        Me.cboController.TabIndex = 2
        '
        'lblDrivesCount
        '
        Me.lblDrivesCount.AutoSize = True
        Me.lblDrivesCount.Location = New System.Drawing.Point(6, 123)
        Me.lblDrivesCount.Name = "lblDrivesCount"
        Me.lblDrivesCount.Size = New System.Drawing.Size(81, 16)
        Me.lblDrivesCount.TabIndex = 8
        Me.lblDrivesCount.Text = "Drives Count"
        '
        'nudDrivesCount
        '
        Me.nudDrivesCount.Location = New System.Drawing.Point(155, 120)
        Me.nudDrivesCount.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudDrivesCount.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDrivesCount.Name = "nudDrivesCount"
        Me.nudDrivesCount.Size = New System.Drawing.Size(103, 22)
        Me.nudDrivesCount.TabIndex = 9
        Me.nudDrivesCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDrivesCount.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblController
        '
        Me.lblController.AutoSize = True
        Me.lblController.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblController.Location = New System.Drawing.Point(6, 24)
        Me.lblController.Name = "lblController"
        Me.lblController.Size = New System.Drawing.Size(71, 16)
        Me.lblController.TabIndex = 1
        Me.lblController.Text = "Controller"
        '
        'Button_Add
        '
        Me.Button_Add.Location = New System.Drawing.Point(510, 117)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(87, 29)
        Me.Button_Add.TabIndex = 12
        Me.Button_Add.Text = "Add"
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "LUN Size"
        '
        'ComboBox_Unit
        '
        Me.ComboBox_Unit.DisplayMember = "GiB"
        Me.ComboBox_Unit.FormattingEnabled = True
        Me.ComboBox_Unit.Items.AddRange(New Object() {"GiB", "MiB"})
        Me.ComboBox_Unit.Location = New System.Drawing.Point(265, 87)
        Me.ComboBox_Unit.Name = "ComboBox_Unit"
        Me.ComboBox_Unit.Size = New System.Drawing.Size(72, 24)
        Me.ComboBox_Unit.TabIndex = 7
        Me.ComboBox_Unit.Text = "GiB"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RB_ZCS)
        Me.GroupBox2.Controls.Add(Me.RB_BCS)
        Me.GroupBox2.Location = New System.Drawing.Point(360, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(237, 79)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Checksum Type"
        '
        'RB_ZCS
        '
        Me.RB_ZCS.AutoSize = True
        Me.RB_ZCS.Location = New System.Drawing.Point(7, 50)
        Me.RB_ZCS.Name = "RB_ZCS"
        Me.RB_ZCS.Size = New System.Drawing.Size(103, 17)
        Me.RB_ZCS.TabIndex = 11
        Me.RB_ZCS.TabStop = True
        Me.RB_ZCS.Text = "Zone Checksum"
        Me.ToolTip1.SetToolTip(Me.RB_ZCS, "Zone Checksum is NOT recommended for V-Series LUNs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De-duplication is NOT suppo" & _
                "rted with Zone Checksum LUNs. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "There are known issues with using this checksum type. ")
        Me.RB_ZCS.UseVisualStyleBackColor = True
        '
        'RB_BCS
        '
        Me.RB_BCS.AutoSize = True
        Me.RB_BCS.Checked = True
        Me.RB_BCS.Location = New System.Drawing.Point(7, 20)
        Me.RB_BCS.Name = "RB_BCS"
        Me.RB_BCS.Size = New System.Drawing.Size(186, 17)
        Me.RB_BCS.TabIndex = 10
        Me.RB_BCS.TabStop = True
        Me.RB_BCS.Text = "Block Checksum (Recommended)"
        Me.ToolTip1.SetToolTip(Me.RB_BCS, "Block Checksum")
        Me.RB_BCS.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Size
        '
        Me.NumericUpDown_Size.Location = New System.Drawing.Point(155, 88)
        Me.NumericUpDown_Size.Maximum = New Decimal(New Integer() {1048576, 0, 0, 0})
        Me.NumericUpDown_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Size.Name = "NumericUpDown_Size"
        Me.NumericUpDown_Size.Size = New System.Drawing.Size(103, 22)
        Me.NumericUpDown_Size.TabIndex = 6
        Me.NumericUpDown_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(6, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Storage Array Vendor"
        '
        'ComboBox_Vendor
        '
        Me.ComboBox_Vendor.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ComboBox_Vendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Vendor.FormattingEnabled = True
        Me.ComboBox_Vendor.Items.AddRange(New Object() {"3PAR", "EMC", "Fujitsu", "HDS", "IBM DS4x00", "IBM DS5x00", "IBM DS8x00 (1000^3)", "IBM DS8x00 (1024^3)", "IBM ESS", "Enginio", "HP EVA"})
        Me.ComboBox_Vendor.Location = New System.Drawing.Point(155, 54)
        Me.ComboBox_Vendor.Name = "ComboBox_Vendor"
        Me.ComboBox_Vendor.Size = New System.Drawing.Size(181, 24)
        Me.ComboBox_Vendor.TabIndex = 4
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnDelete)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 170)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(729, 334)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "V-Series LUNs"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(636, 302)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(87, 29)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.VSeriesLUNIDDataGridViewTextBoxColumn, Me.VendorDataGridViewTextBoxColumn, Me.VSeriesLunNameDataGridViewTextBoxColumn, Me.VSeriesLunSizeMBDataGridViewTextBoxColumn, Me.CheckSumTypeDataGridViewTextBoxColumn, Me.ONTAPSize, Me.DrivesCount})
        Me.DataGridView1.DataSource = Me.VSeriesLUNBindingSource
        Me.DataGridView1.Location = New System.Drawing.Point(7, 19)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(714, 277)
        Me.DataGridView1.TabIndex = 13
        '
        'VSeriesLUNIDDataGridViewTextBoxColumn
        '
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.DataPropertyName = "VSeriesLUNID"
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.FillWeight = 1.0!
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.Frozen = True
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.HeaderText = "VSeriesLUNID"
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.Name = "VSeriesLUNIDDataGridViewTextBoxColumn"
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.Visible = False
        Me.VSeriesLUNIDDataGridViewTextBoxColumn.Width = 5
        '
        'VendorDataGridViewTextBoxColumn
        '
        Me.VendorDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VendorDataGridViewTextBoxColumn.DataPropertyName = "Vendor"
        Me.VendorDataGridViewTextBoxColumn.HeaderText = "Vendor"
        Me.VendorDataGridViewTextBoxColumn.Name = "VendorDataGridViewTextBoxColumn"
        Me.VendorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VSeriesLunNameDataGridViewTextBoxColumn
        '
        Me.VSeriesLunNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VSeriesLunNameDataGridViewTextBoxColumn.DataPropertyName = "VSeriesLunName"
        Me.VSeriesLunNameDataGridViewTextBoxColumn.HeaderText = "LUN Name"
        Me.VSeriesLunNameDataGridViewTextBoxColumn.Name = "VSeriesLunNameDataGridViewTextBoxColumn"
        Me.VSeriesLunNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VSeriesLunSizeMBDataGridViewTextBoxColumn
        '
        Me.VSeriesLunSizeMBDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VSeriesLunSizeMBDataGridViewTextBoxColumn.DataPropertyName = "VSeriesLunSize_MB"
        Me.VSeriesLunSizeMBDataGridViewTextBoxColumn.HeaderText = "Size (MiB)"
        Me.VSeriesLunSizeMBDataGridViewTextBoxColumn.Name = "VSeriesLunSizeMBDataGridViewTextBoxColumn"
        '
        'CheckSumTypeDataGridViewTextBoxColumn
        '
        Me.CheckSumTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CheckSumTypeDataGridViewTextBoxColumn.DataPropertyName = "CheckSumType"
        Me.CheckSumTypeDataGridViewTextBoxColumn.HeaderText = "CheckSum Type"
        Me.CheckSumTypeDataGridViewTextBoxColumn.Name = "CheckSumTypeDataGridViewTextBoxColumn"
        Me.CheckSumTypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ONTAPSize
        '
        Me.ONTAPSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ONTAPSize.DataPropertyName = "VSeriesLunONTAPSize_MB"
        Me.ONTAPSize.HeaderText = "ONTAP Size (MiB)"
        Me.ONTAPSize.Name = "ONTAPSize"
        Me.ONTAPSize.ReadOnly = True
        '
        'DrivesCount
        '
        Me.DrivesCount.DataPropertyName = "DrivesCount"
        Me.DrivesCount.HeaderText = "Drives Count"
        Me.DrivesCount.Name = "DrivesCount"
        '
        'VSeriesLUNBindingSource
        '
        Me.VSeriesLUNBindingSource.DataMember = "VSeriesLUN"
        Me.VSeriesLUNBindingSource.DataSource = GetType(CalreRix.FilerDataSet)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblMaxLunCount
        '
        Me.lblMaxLunCount.AutoSize = True
        Me.lblMaxLunCount.Location = New System.Drawing.Point(264, 123)
        Me.lblMaxLunCount.Name = "lblMaxLunCount"
        Me.lblMaxLunCount.Size = New System.Drawing.Size(0, 16)
        Me.lblMaxLunCount.TabIndex = 13
        '
        'UserControl_VSeriesDisks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_VSeriesDisks"
        Me.Size = New System.Drawing.Size(745, 514)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudDrivesCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VSeriesLUNBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_Size As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Vendor As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_ZCS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_BCS As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Unit As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DiskName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiskSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VSeriesLUNBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents VSeriesLUNIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VendorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VSeriesLunNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VSeriesLunSizeMBDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckSumTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ONTAPSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DrivesCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblController As System.Windows.Forms.Label
    Friend WithEvents lblDrivesCount As System.Windows.Forms.Label
    Friend WithEvents nudDrivesCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboController As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaxLunCount As System.Windows.Forms.Label
End Class
