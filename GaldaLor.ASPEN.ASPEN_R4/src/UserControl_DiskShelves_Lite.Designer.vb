Imports CalreRix
Imports System.Windows.Forms
Imports System.Data.DataTable
Imports System.Data.DataSet
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_DiskShelves_Lite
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
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.TextBox_RAWSpace = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ComboBox_Controllers = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.NumericUpDown_ShelfCount = New System.Windows.Forms.NumericUpDown()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.ComboBox_ShelfType = New System.Windows.Forms.ComboBox()
    Me.Button_AddShelves = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.NumericUpDown_DiskCount = New System.Windows.Forms.NumericUpDown()
    Me.ComboBox_DiskType = New System.Windows.Forms.ComboBox()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.Button_deleteShelves = New System.Windows.Forms.Button()
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
    Me.GroupBox1.SuspendLayout()
    CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox6.SuspendLayout()
    CType(Me.NumericUpDown_ShelfCount, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NumericUpDown_DiskCount, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.TextBox_RAWSpace)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.ComboBox_Controllers)
    Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(705, 56)
    Me.GroupBox1.TabIndex = 17
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Controller(s)"
    '
    'TextBox_RAWSpace
    '
    Me.TextBox_RAWSpace.Location = New System.Drawing.Point(449, 21)
    Me.TextBox_RAWSpace.Name = "TextBox_RAWSpace"
    Me.TextBox_RAWSpace.ReadOnly = True
    Me.TextBox_RAWSpace.Size = New System.Drawing.Size(111, 20)
    Me.TextBox_RAWSpace.TabIndex = 84
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(330, 25)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(113, 13)
    Me.Label2.TabIndex = 83
    Me.Label2.Text = "Total RAW Space:"
    '
    'ComboBox_Controllers
    '
    Me.ComboBox_Controllers.Font = New System.Drawing.Font("Arial", 9.25!)
    Me.ComboBox_Controllers.IgnoreThemeBackground = True
    Me.ComboBox_Controllers.Location = New System.Drawing.Point(9, 20)
    Me.ComboBox_Controllers.Name = "ComboBox_Controllers"
    Me.ComboBox_Controllers.Size = New System.Drawing.Size(264, 23)
    Me.ComboBox_Controllers.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
    Me.ComboBox_Controllers.SuppressDropDownEvent = False
    Me.ComboBox_Controllers.TabIndex = 0
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.Label4)
    Me.GroupBox6.Controls.Add(Me.NumericUpDown_ShelfCount)
    Me.GroupBox6.Controls.Add(Me.Label3)
    Me.GroupBox6.Controls.Add(Me.ComboBox_ShelfType)
    Me.GroupBox6.Controls.Add(Me.Button_AddShelves)
    Me.GroupBox6.Controls.Add(Me.Label1)
    Me.GroupBox6.Controls.Add(Me.Label30)
    Me.GroupBox6.Controls.Add(Me.NumericUpDown_DiskCount)
    Me.GroupBox6.Controls.Add(Me.ComboBox_DiskType)
    Me.GroupBox6.Controls.Add(Me.Label28)
    Me.GroupBox6.Location = New System.Drawing.Point(3, 65)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(705, 80)
    Me.GroupBox6.TabIndex = 51
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Disk Loop"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(499, 28)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(33, 13)
    Me.Label4.TabIndex = 82
    Me.Label4.Text = "Disks"
    Me.Label4.Visible = False
    '
    'NumericUpDown_ShelfCount
    '
    Me.NumericUpDown_ShelfCount.Location = New System.Drawing.Point(11, 43)
    Me.NumericUpDown_ShelfCount.Maximum = New Decimal(New Integer() {84, 0, 0, 0})
    Me.NumericUpDown_ShelfCount.Name = "NumericUpDown_ShelfCount"
    Me.NumericUpDown_ShelfCount.Size = New System.Drawing.Size(54, 20)
    Me.NumericUpDown_ShelfCount.TabIndex = 81
    Me.NumericUpDown_ShelfCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(8, 27)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(45, 13)
    Me.Label3.TabIndex = 80
    Me.Label3.Text = "Shelves"
    '
    'ComboBox_ShelfType
    '
    Me.ComboBox_ShelfType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBox_ShelfType.FormattingEnabled = True
    Me.ComboBox_ShelfType.Items.AddRange(New Object() {"DS14-Mk2-FC", "DS14-Mk4-FC", "DS14-Mk2-AT", "DS4243", "DS2246"})
    Me.ComboBox_ShelfType.Location = New System.Drawing.Point(71, 43)
    Me.ComboBox_ShelfType.Name = "ComboBox_ShelfType"
    Me.ComboBox_ShelfType.Size = New System.Drawing.Size(92, 21)
    Me.ComboBox_ShelfType.TabIndex = 66
    '
    'Button_AddShelves
    '
    Me.Button_AddShelves.Location = New System.Drawing.Point(282, 41)
    Me.Button_AddShelves.Name = "Button_AddShelves"
    Me.Button_AddShelves.Size = New System.Drawing.Size(85, 23)
    Me.Button_AddShelves.TabIndex = 29
    Me.Button_AddShelves.Text = "Add Shelves"
    Me.Button_AddShelves.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(68, 27)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(58, 13)
    Me.Label1.TabIndex = 67
    Me.Label1.Text = "Shelf Type"
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.Location = New System.Drawing.Point(71, 46)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(0, 13)
    Me.Label30.TabIndex = 20
    '
    'NumericUpDown_DiskCount
    '
    Me.NumericUpDown_DiskCount.Location = New System.Drawing.Point(502, 44)
    Me.NumericUpDown_DiskCount.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
    Me.NumericUpDown_DiskCount.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
    Me.NumericUpDown_DiskCount.Name = "NumericUpDown_DiskCount"
    Me.NumericUpDown_DiskCount.Size = New System.Drawing.Size(42, 20)
    Me.NumericUpDown_DiskCount.TabIndex = 30
    Me.NumericUpDown_DiskCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.NumericUpDown_DiskCount.Value = New Decimal(New Integer() {14, 0, 0, 0})
    Me.NumericUpDown_DiskCount.Visible = False
    '
    'ComboBox_DiskType
    '
    Me.ComboBox_DiskType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboBox_DiskType.FormattingEnabled = True
    Me.ComboBox_DiskType.Location = New System.Drawing.Point(171, 43)
    Me.ComboBox_DiskType.Name = "ComboBox_DiskType"
    Me.ComboBox_DiskType.Size = New System.Drawing.Size(107, 21)
    Me.ComboBox_DiskType.TabIndex = 17
    '
    'Label28
    '
    Me.Label28.AutoSize = True
    Me.Label28.Location = New System.Drawing.Point(171, 27)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(55, 13)
    Me.Label28.TabIndex = 18
    Me.Label28.Text = "Disk Type"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Button_deleteShelves)
    Me.GroupBox2.Controls.Add(Me.DataGridView1)
    Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.GroupBox2.Location = New System.Drawing.Point(3, 151)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(705, 223)
    Me.GroupBox2.TabIndex = 18
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Disk Shelves"
    '
    'Button_deleteShelves
    '
    Me.Button_deleteShelves.Location = New System.Drawing.Point(595, 194)
    Me.Button_deleteShelves.Name = "Button_deleteShelves"
    Me.Button_deleteShelves.Size = New System.Drawing.Size(104, 23)
    Me.Button_deleteShelves.TabIndex = 83
    Me.Button_deleteShelves.Text = "Delete Shelves"
    Me.Button_deleteShelves.UseVisualStyleBackColor = True
    '
    'DataGridView1
    '
    Me.DataGridView1.AllowUserToAddRows = False
    Me.DataGridView1.AllowUserToDeleteRows = False
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Top
    Me.DataGridView1.Location = New System.Drawing.Point(3, 16)
    Me.DataGridView1.MultiSelect = False
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.ReadOnly = True
    Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DataGridView1.Size = New System.Drawing.Size(699, 172)
    Me.DataGridView1.TabIndex = 0
    '
    'UserControl_DiskShelves_Lite
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox6)
    Me.Controls.Add(Me.GroupBox1)
    Me.Name = "UserControl_DiskShelves_Lite"
    Me.Size = New System.Drawing.Size(951, 413)
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    CType(Me.NumericUpDown_ShelfCount, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NumericUpDown_DiskCount, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents ComboBox_Controllers As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents ComboBox_ShelfType As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Button_AddShelves As System.Windows.Forms.Button
  Friend WithEvents NumericUpDown_DiskCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents ComboBox_DiskType As System.Windows.Forms.ComboBox
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents NumericUpDown_ShelfCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
  Friend WithEvents TextBox_RAWSpace As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Button_deleteShelves As System.Windows.Forms.Button

End Class
