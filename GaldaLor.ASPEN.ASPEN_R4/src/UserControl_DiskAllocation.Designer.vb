<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_DiskAllocation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_DiskAllocation))
        Me.DataGridView_Primary = New System.Windows.Forms.DataGridView()
        Me.DiskModel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Assigned = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Allocated = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView_Unassigned = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_GreenArrows = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Primary = New System.Windows.Forms.Label()
        Me.Label_Partner = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Controllers = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_AutoAllocateBest = New System.Windows.Forms.Button()
        Me.Button_AutoAllocate1 = New System.Windows.Forms.Button()
        Me.GroupBox_PartnerFiler = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Partner = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonAdv_PartnerRemove = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonAdv_PartnerAdd = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.NumericUpDownExt_PartnerCount = New Syncfusion.Windows.Forms.Tools.NumericUpDownExt()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox_PrimaryFiler = New System.Windows.Forms.GroupBox()
        Me.ButtonAdv_PrimaryAdd = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.ButtonAdv_PrimaryRemove = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.NumericUpDownExt_PrimaryCount = New Syncfusion.Windows.Forms.Tools.NumericUpDownExt()
        Me.Button_AutoAllocate2 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DataGridView_Primary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Unassigned, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox_PartnerFiler.SuspendLayout()
        CType(Me.DataGridView_Partner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownExt_PartnerCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox_PrimaryFiler.SuspendLayout()
        CType(Me.NumericUpDownExt_PrimaryCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Primary
        '
        Me.DataGridView_Primary.AllowUserToAddRows = False
        Me.DataGridView_Primary.AllowUserToDeleteRows = False
        Me.DataGridView_Primary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Primary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DiskModel, Me.Assigned, Me.Allocated, Me.Spares})
        Me.DataGridView_Primary.Location = New System.Drawing.Point(7, 23)
        Me.DataGridView_Primary.MultiSelect = False
        Me.DataGridView_Primary.Name = "DataGridView_Primary"
        Me.DataGridView_Primary.ReadOnly = True
        Me.DataGridView_Primary.RowHeadersVisible = False
        Me.DataGridView_Primary.RowHeadersWidth = 5
        Me.DataGridView_Primary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Primary.Size = New System.Drawing.Size(308, 185)
        Me.DataGridView_Primary.TabIndex = 2
        '
        'DiskModel
        '
        Me.DiskModel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DiskModel.HeaderText = "Disk Model"
        Me.DiskModel.Name = "DiskModel"
        Me.DiskModel.ReadOnly = True
        '
        'Assigned
        '
        Me.Assigned.HeaderText = "Assigned"
        Me.Assigned.Name = "Assigned"
        Me.Assigned.ReadOnly = True
        Me.Assigned.Width = 60
        '
        'Allocated
        '
        Me.Allocated.HeaderText = "Allocated"
        Me.Allocated.Name = "Allocated"
        Me.Allocated.ReadOnly = True
        Me.Allocated.Width = 60
        '
        'Spares
        '
        Me.Spares.HeaderText = "Spares"
        Me.Spares.Name = "Spares"
        Me.Spares.ReadOnly = True
        Me.Spares.Width = 50
        '
        'DataGridView_Unassigned
        '
        Me.DataGridView_Unassigned.AllowUserToAddRows = False
        Me.DataGridView_Unassigned.AllowUserToDeleteRows = False
        Me.DataGridView_Unassigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Unassigned.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridView_Unassigned.Location = New System.Drawing.Point(7, 23)
        Me.DataGridView_Unassigned.Name = "DataGridView_Unassigned"
        Me.DataGridView_Unassigned.ReadOnly = True
        Me.DataGridView_Unassigned.RowHeadersVisible = False
        Me.DataGridView_Unassigned.RowHeadersWidth = 5
        Me.DataGridView_Unassigned.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Unassigned.Size = New System.Drawing.Size(168, 185)
        Me.DataGridView_Unassigned.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Disk Model"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.HeaderText = "Qty"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 54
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
        'ImageList_GreenArrows
        '
        Me.ImageList_GreenArrows.ImageStream = CType(resources.GetObject("ImageList_GreenArrows.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_GreenArrows.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_GreenArrows.Images.SetKeyName(0, "Green Arrow Right 24 n p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(1, "Green Arrow Right 24 d p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(2, "Green Arrow Right 24 h p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(3, "Green Arrow Left 24 n p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(4, "Green Arrow Left 24 d p8.png")
        Me.ImageList_GreenArrows.Images.SetKeyName(5, "Green Arrow Left 24 h p8.png")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(416, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Unassigned Disks"
        '
        'Label_Primary
        '
        Me.Label_Primary.AutoSize = True
        Me.Label_Primary.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Primary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Primary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Primary.Location = New System.Drawing.Point(108, 34)
        Me.Label_Primary.Name = "Label_Primary"
        Me.Label_Primary.Size = New System.Drawing.Size(63, 13)
        Me.Label_Primary.TabIndex = 12
        Me.Label_Primary.Text = "Primary Filer"
        '
        'Label_Partner
        '
        Me.Label_Partner.AutoSize = True
        Me.Label_Partner.BackColor = System.Drawing.SystemColors.Control
        Me.Label_Partner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Partner.Location = New System.Drawing.Point(723, 28)
        Me.Label_Partner.Name = "Label_Partner"
        Me.Label_Partner.Size = New System.Drawing.Size(79, 16)
        Me.Label_Partner.TabIndex = 13
        Me.Label_Partner.Text = "Partner Filer"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox_Controllers)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(979, 53)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controller(s)"
        '
        'ComboBox_Controllers
        '
        Me.ComboBox_Controllers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controllers.Font = New System.Drawing.Font("Arial", 9.25!)
        Me.ComboBox_Controllers.IgnoreThemeBackground = True
        Me.ComboBox_Controllers.Location = New System.Drawing.Point(10, 19)
        Me.ComboBox_Controllers.Name = "ComboBox_Controllers"
        Me.ComboBox_Controllers.Size = New System.Drawing.Size(308, 23)
        Me.ComboBox_Controllers.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Controllers.SuppressDropDownEvent = False
        Me.ComboBox_Controllers.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button_AutoAllocateBest)
        Me.GroupBox2.Controls.Add(Me.Button_AutoAllocate1)
        Me.GroupBox2.Controls.Add(Me.GroupBox_PartnerFiler)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.GroupBox_PrimaryFiler)
        Me.GroupBox2.Controls.Add(Me.Button_AutoAllocate2)
        Me.GroupBox2.Controls.Add(Me.Label_Partner)
        Me.GroupBox2.Controls.Add(Me.Label_Primary)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(3, 80)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(979, 308)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Disk Assignments"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 278)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(500, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "(Note: You need create Aggregate first before using Auto Allocation to assign dis" & _
            "ks. )"
        '
        'Button_AutoAllocateBest
        '
        Me.Button_AutoAllocateBest.Location = New System.Drawing.Point(588, 242)
        Me.Button_AutoAllocateBest.Name = "Button_AutoAllocateBest"
        Me.Button_AutoAllocateBest.Size = New System.Drawing.Size(187, 29)
        Me.Button_AutoAllocateBest.TabIndex = 23
        Me.Button_AutoAllocateBest.Text = "Auto Allocate (Best Practice)"
        Me.Button_AutoAllocateBest.UseVisualStyleBackColor = True
        '
        'Button_AutoAllocate1
        '
        Me.Button_AutoAllocate1.Location = New System.Drawing.Point(201, 242)
        Me.Button_AutoAllocate1.Name = "Button_AutoAllocate1"
        Me.Button_AutoAllocate1.Size = New System.Drawing.Size(187, 29)
        Me.Button_AutoAllocate1.TabIndex = 22
        Me.Button_AutoAllocate1.Text = "Auto Allocate (1 Spare per)"
        Me.Button_AutoAllocate1.UseVisualStyleBackColor = True
        '
        'GroupBox_PartnerFiler
        '
        Me.GroupBox_PartnerFiler.Controls.Add(Me.DataGridView_Partner)
        Me.GroupBox_PartnerFiler.Controls.Add(Me.ButtonAdv_PartnerRemove)
        Me.GroupBox_PartnerFiler.Controls.Add(Me.ButtonAdv_PartnerAdd)
        Me.GroupBox_PartnerFiler.Controls.Add(Me.NumericUpDownExt_PartnerCount)
        Me.GroupBox_PartnerFiler.Location = New System.Drawing.Point(581, 17)
        Me.GroupBox_PartnerFiler.Name = "GroupBox_PartnerFiler"
        Me.GroupBox_PartnerFiler.Size = New System.Drawing.Size(386, 218)
        Me.GroupBox_PartnerFiler.TabIndex = 21
        Me.GroupBox_PartnerFiler.TabStop = False
        Me.GroupBox_PartnerFiler.Text = "Partner Controller"
        '
        'DataGridView_Partner
        '
        Me.DataGridView_Partner.AllowUserToAddRows = False
        Me.DataGridView_Partner.AllowUserToDeleteRows = False
        Me.DataGridView_Partner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Partner.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DataGridView_Partner.Location = New System.Drawing.Point(71, 23)
        Me.DataGridView_Partner.Name = "DataGridView_Partner"
        Me.DataGridView_Partner.ReadOnly = True
        Me.DataGridView_Partner.RowHeadersVisible = False
        Me.DataGridView_Partner.RowHeadersWidth = 5
        Me.DataGridView_Partner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Partner.Size = New System.Drawing.Size(308, 185)
        Me.DataGridView_Partner.TabIndex = 16
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Disk Model"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Assigned"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Allocated"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Spares"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'ButtonAdv_PartnerRemove
        '
        Me.ButtonAdv_PartnerRemove.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PartnerRemove.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.None
        Me.ButtonAdv_PartnerRemove.ButtonType = Syncfusion.Windows.Forms.Tools.ButtonTypes.PushButton
        Me.ButtonAdv_PartnerRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PartnerRemove.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PartnerRemove.ImageIndex = 3
        Me.ButtonAdv_PartnerRemove.ImageList = Me.ImageList_GreenArrows
        Me.ButtonAdv_PartnerRemove.Location = New System.Drawing.Point(7, 123)
        Me.ButtonAdv_PartnerRemove.Name = "ButtonAdv_PartnerRemove"
        Me.ButtonAdv_PartnerRemove.Size = New System.Drawing.Size(58, 25)
        Me.ButtonAdv_PartnerRemove.TabIndex = 8
        Me.ButtonAdv_PartnerRemove.Visible = False
        '
        'ButtonAdv_PartnerAdd
        '
        Me.ButtonAdv_PartnerAdd.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PartnerAdd.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.None
        Me.ButtonAdv_PartnerAdd.ButtonType = Syncfusion.Windows.Forms.Tools.ButtonTypes.PushButton
        Me.ButtonAdv_PartnerAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PartnerAdd.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PartnerAdd.ImageIndex = 0
        Me.ButtonAdv_PartnerAdd.ImageList = Me.ImageList_GreenArrows
        Me.ButtonAdv_PartnerAdd.Location = New System.Drawing.Point(7, 123)
        Me.ButtonAdv_PartnerAdd.Name = "ButtonAdv_PartnerAdd"
        Me.ButtonAdv_PartnerAdd.Size = New System.Drawing.Size(58, 29)
        Me.ButtonAdv_PartnerAdd.TabIndex = 10
        '
        'NumericUpDownExt_PartnerCount
        '
        Me.NumericUpDownExt_PartnerCount.Location = New System.Drawing.Point(7, 91)
        Me.NumericUpDownExt_PartnerCount.Maximum = New Decimal(New Integer() {1176, 0, 0, 0})
        Me.NumericUpDownExt_PartnerCount.Name = "NumericUpDownExt_PartnerCount"
        Me.NumericUpDownExt_PartnerCount.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDownExt_PartnerCount.TabIndex = 18
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DataGridView_Unassigned)
        Me.GroupBox3.Location = New System.Drawing.Point(392, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(184, 218)
        Me.GroupBox3.TabIndex = 20
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Unassigned Disks"
        '
        'GroupBox_PrimaryFiler
        '
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.DataGridView_Primary)
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.ButtonAdv_PrimaryAdd)
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.ButtonAdv_PrimaryRemove)
        Me.GroupBox_PrimaryFiler.Controls.Add(Me.NumericUpDownExt_PrimaryCount)
        Me.GroupBox_PrimaryFiler.Location = New System.Drawing.Point(3, 17)
        Me.GroupBox_PrimaryFiler.Name = "GroupBox_PrimaryFiler"
        Me.GroupBox_PrimaryFiler.Size = New System.Drawing.Size(384, 218)
        Me.GroupBox_PrimaryFiler.TabIndex = 19
        Me.GroupBox_PrimaryFiler.TabStop = False
        Me.GroupBox_PrimaryFiler.Text = "Primary Controller"
        '
        'ButtonAdv_PrimaryAdd
        '
        Me.ButtonAdv_PrimaryAdd.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PrimaryAdd.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.None
        Me.ButtonAdv_PrimaryAdd.ButtonType = Syncfusion.Windows.Forms.Tools.ButtonTypes.PushButton
        Me.ButtonAdv_PrimaryAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PrimaryAdd.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PrimaryAdd.ImageIndex = 3
        Me.ButtonAdv_PrimaryAdd.ImageList = Me.ImageList_GreenArrows
        Me.ButtonAdv_PrimaryAdd.Location = New System.Drawing.Point(322, 123)
        Me.ButtonAdv_PrimaryAdd.Name = "ButtonAdv_PrimaryAdd"
        Me.ButtonAdv_PrimaryAdd.Size = New System.Drawing.Size(57, 25)
        Me.ButtonAdv_PrimaryAdd.TabIndex = 7
        '
        'ButtonAdv_PrimaryRemove
        '
        Me.ButtonAdv_PrimaryRemove.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.ButtonAdv_PrimaryRemove.BorderStyleAdv = Syncfusion.Windows.Forms.ButtonAdvBorderStyle.None
        Me.ButtonAdv_PrimaryRemove.ButtonType = Syncfusion.Windows.Forms.Tools.ButtonTypes.PushButton
        Me.ButtonAdv_PrimaryRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAdv_PrimaryRemove.ForeColor = System.Drawing.SystemColors.Control
        Me.ButtonAdv_PrimaryRemove.ImageIndex = 0
        Me.ButtonAdv_PrimaryRemove.ImageList = Me.ImageList_GreenArrows
        Me.ButtonAdv_PrimaryRemove.Location = New System.Drawing.Point(322, 123)
        Me.ButtonAdv_PrimaryRemove.Name = "ButtonAdv_PrimaryRemove"
        Me.ButtonAdv_PrimaryRemove.Size = New System.Drawing.Size(58, 29)
        Me.ButtonAdv_PrimaryRemove.TabIndex = 9
        Me.ButtonAdv_PrimaryRemove.Visible = False
        '
        'NumericUpDownExt_PrimaryCount
        '
        Me.NumericUpDownExt_PrimaryCount.Location = New System.Drawing.Point(323, 91)
        Me.NumericUpDownExt_PrimaryCount.Maximum = New Decimal(New Integer() {1176, 0, 0, 0})
        Me.NumericUpDownExt_PrimaryCount.Name = "NumericUpDownExt_PrimaryCount"
        Me.NumericUpDownExt_PrimaryCount.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDownExt_PrimaryCount.TabIndex = 17
        '
        'Button_AutoAllocate2
        '
        Me.Button_AutoAllocate2.Location = New System.Drawing.Point(394, 242)
        Me.Button_AutoAllocate2.Name = "Button_AutoAllocate2"
        Me.Button_AutoAllocate2.Size = New System.Drawing.Size(187, 29)
        Me.Button_AutoAllocate2.TabIndex = 15
        Me.Button_AutoAllocate2.Text = "Auto Allocate (2 Spares per)"
        Me.Button_AutoAllocate2.UseVisualStyleBackColor = True
        '
        'UserControl_DiskAllocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Name = "UserControl_DiskAllocation"
        Me.Size = New System.Drawing.Size(996, 577)
        CType(Me.DataGridView_Primary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Unassigned, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_PartnerFiler.ResumeLayout(False)
        CType(Me.DataGridView_Partner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownExt_PartnerCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox_PrimaryFiler.ResumeLayout(False)
        CType(Me.NumericUpDownExt_PrimaryCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Primary As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView_Unassigned As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList_GreenArrows As System.Windows.Forms.ImageList
    Friend WithEvents ButtonAdv_PrimaryAdd As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv_PartnerRemove As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv_PrimaryRemove As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ButtonAdv_PartnerAdd As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_Primary As System.Windows.Forms.Label
    Friend WithEvents Label_Partner As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_AutoAllocate2 As System.Windows.Forms.Button
    Friend WithEvents DiskModel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Assigned As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Allocated As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView_Partner As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumericUpDownExt_PrimaryCount As Syncfusion.Windows.Forms.Tools.NumericUpDownExt
    Friend WithEvents NumericUpDownExt_PartnerCount As Syncfusion.Windows.Forms.Tools.NumericUpDownExt
    Friend WithEvents GroupBox_PartnerFiler As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_PrimaryFiler As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Controllers As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Button_AutoAllocateBest As System.Windows.Forms.Button
    Friend WithEvents Button_AutoAllocate1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
