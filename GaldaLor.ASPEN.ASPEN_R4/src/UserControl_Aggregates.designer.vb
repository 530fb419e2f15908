Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Aggregates
    Inherits SDSBaseUserControl

    'UserControl overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_Aggregates))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Filer = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_AggrName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_cancelDisk = New System.Windows.Forms.Button()
        Me.CheckBox_newRG = New System.Windows.Forms.CheckBox()
        Me.btnAddDisks = New System.Windows.Forms.Button()
        Me.Label_MaxDisks = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_RGSize = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskSize = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_DiskCount = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Usable = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_deleteDisks = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.RGID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisksID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RGNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiskSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Disks = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RaidGroupSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsNewRG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExistingObject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBox_AdvancedRGLayout = New System.Windows.Forms.CheckBox()
        Me.GroupBox_SyncMirror = New System.Windows.Forms.GroupBox()
        Me.RadioButton_SyncMirror_Yes = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SyncMirror_No = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SnapLock_Compliance = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NumericUpDown_AggrSnapReserve = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_RAIDType = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox_aggrBit = New System.Windows.Forms.GroupBox()
        Me.RadioButton_64Bit = New System.Windows.Forms.RadioButton()
        Me.RadioButton_32Bit = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_SnapLock_Enterprise = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SnapLock_None = New System.Windows.Forms.RadioButton()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.GroupBox_Naming = New System.Windows.Forms.GroupBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ProgressBarAdv2 = New Syncfusion.Windows.Forms.Tools.ProgressBarAdv()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_RGLayout = New System.Windows.Forms.GroupBox()
        Me.Label_AggrChangedMsg = New System.Windows.Forms.Label()
        Me.Label_SizeSummary = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_RGSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_SyncMirror.SuspendLayout()
        CType(Me.NumericUpDown_AggrSnapReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox_aggrBit.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox_Naming.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBarAdv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_RGLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Controller"
        '
        'ComboBox_Filer
        '
        Me.ComboBox_Filer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Filer.FormattingEnabled = True
        Me.ComboBox_Filer.Location = New System.Drawing.Point(122, 44)
        Me.ComboBox_Filer.Name = "ComboBox_Filer"
        Me.ComboBox_Filer.Size = New System.Drawing.Size(276, 24)
        Me.ComboBox_Filer.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Aggregate Name"
        '
        'TextBox_AggrName
        '
        Me.TextBox_AggrName.Location = New System.Drawing.Point(122, 12)
        Me.TextBox_AggrName.Name = "TextBox_AggrName"
        Me.TextBox_AggrName.Size = New System.Drawing.Size(276, 22)
        Me.TextBox_AggrName.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.btn_cancelDisk)
        Me.GroupBox1.Controls.Add(Me.CheckBox_newRG)
        Me.GroupBox1.Controls.Add(Me.btnAddDisks)
        Me.GroupBox1.Controls.Add(Me.Label_MaxDisks)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_RGSize)
        Me.GroupBox1.Controls.Add(Me.ComboBox_DiskSize)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_DiskCount)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label_Usable)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 220)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(478, 152)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sizing"
        '
        'btn_cancelDisk
        '
        Me.btn_cancelDisk.Location = New System.Drawing.Point(327, 100)
        Me.btn_cancelDisk.Name = "btn_cancelDisk"
        Me.btn_cancelDisk.Size = New System.Drawing.Size(87, 29)
        Me.btn_cancelDisk.TabIndex = 38
        Me.btn_cancelDisk.Text = "Cancel"
        Me.btn_cancelDisk.UseVisualStyleBackColor = True
        Me.btn_cancelDisk.Visible = False
        '
        'CheckBox_newRG
        '
        Me.CheckBox_newRG.AutoSize = True
        Me.CheckBox_newRG.Location = New System.Drawing.Point(313, 23)
        Me.CheckBox_newRG.Name = "CheckBox_newRG"
        Me.CheckBox_newRG.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox_newRG.Size = New System.Drawing.Size(125, 20)
        Me.CheckBox_newRG.TabIndex = 37
        Me.CheckBox_newRG.Text = "Start as New RG"
        Me.CheckBox_newRG.UseVisualStyleBackColor = True
        Me.CheckBox_newRG.Visible = False
        '
        'btnAddDisks
        '
        Me.btnAddDisks.Location = New System.Drawing.Point(327, 61)
        Me.btnAddDisks.Name = "btnAddDisks"
        Me.btnAddDisks.Size = New System.Drawing.Size(87, 29)
        Me.btnAddDisks.TabIndex = 31
        Me.btnAddDisks.Text = "Add Disks"
        Me.btnAddDisks.UseVisualStyleBackColor = True
        Me.btnAddDisks.Visible = False
        '
        'Label_MaxDisks
        '
        Me.Label_MaxDisks.AutoSize = True
        Me.Label_MaxDisks.Location = New System.Drawing.Point(203, 50)
        Me.Label_MaxDisks.Name = "Label_MaxDisks"
        Me.Label_MaxDisks.Size = New System.Drawing.Size(0, 16)
        Me.Label_MaxDisks.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "RAID Group Size"
        '
        'NumericUpDown_RGSize
        '
        Me.NumericUpDown_RGSize.Location = New System.Drawing.Point(125, 74)
        Me.NumericUpDown_RGSize.Maximum = New Decimal(New Integer() {28, 0, 0, 0})
        Me.NumericUpDown_RGSize.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_RGSize.Name = "NumericUpDown_RGSize"
        Me.NumericUpDown_RGSize.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_RGSize.TabIndex = 5
        Me.NumericUpDown_RGSize.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskSize
        '
        Me.ComboBox_DiskSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskSize.FormattingEnabled = True
        Me.ComboBox_DiskSize.Location = New System.Drawing.Point(125, 18)
        Me.ComboBox_DiskSize.Name = "ComboBox_DiskSize"
        Me.ComboBox_DiskSize.Size = New System.Drawing.Size(117, 24)
        Me.ComboBox_DiskSize.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(17, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Disk Size"
        '
        'NumericUpDown_DiskCount
        '
        Me.NumericUpDown_DiskCount.Location = New System.Drawing.Point(125, 46)
        Me.NumericUpDown_DiskCount.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_DiskCount.Name = "NumericUpDown_DiskCount"
        Me.NumericUpDown_DiskCount.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_DiskCount.TabIndex = 4
        Me.NumericUpDown_DiskCount.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Disks"
        '
        'Label_Usable
        '
        Me.Label_Usable.BackColor = System.Drawing.SystemColors.Info
        Me.Label_Usable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Usable.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Usable.Location = New System.Drawing.Point(125, 104)
        Me.Label_Usable.Name = "Label_Usable"
        Me.Label_Usable.Size = New System.Drawing.Size(93, 29)
        Me.Label_Usable.TabIndex = 33
        Me.Label_Usable.Text = "0"
        Me.Label_Usable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(17, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 17)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Usable Size"
        '
        'btn_deleteDisks
        '
        Me.btn_deleteDisks.Location = New System.Drawing.Point(378, 329)
        Me.btn_deleteDisks.Name = "btn_deleteDisks"
        Me.btn_deleteDisks.Size = New System.Drawing.Size(95, 29)
        Me.btn_deleteDisks.TabIndex = 36
        Me.btn_deleteDisks.Text = "Delete Disks"
        Me.btn_deleteDisks.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(494, 16)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Note: for mirrored aggregate, only raidgroups in plex0 are displayed in following" &
    " table"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        Me.Label8.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RGID, Me.DisksID, Me.RGNumber, Me.DiskSize, Me.Disks, Me.RaidGroupSize, Me.IsNewRG, Me.ExistingObject})
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView1.Location = New System.Drawing.Point(10, 53)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(476, 263)
        Me.DataGridView1.TabIndex = 1
        '
        'RGID
        '
        Me.RGID.HeaderText = "RGID"
        Me.RGID.Name = "RGID"
        Me.RGID.Visible = False
        '
        'DisksID
        '
        Me.DisksID.HeaderText = "DisksID"
        Me.DisksID.Name = "DisksID"
        Me.DisksID.Visible = False
        '
        'RGNumber
        '
        Me.RGNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RGNumber.HeaderText = "RG #"
        Me.RGNumber.Name = "RGNumber"
        '
        'DiskSize
        '
        Me.DiskSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DiskSize.HeaderText = "Disk Size "
        Me.DiskSize.Name = "DiskSize"
        '
        'Disks
        '
        Me.Disks.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Disks.HeaderText = "Disk Count"
        Me.Disks.Name = "Disks"
        '
        'RaidGroupSize
        '
        Me.RaidGroupSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RaidGroupSize.HeaderText = "RG Size"
        Me.RaidGroupSize.Name = "RaidGroupSize"
        '
        'IsNewRG
        '
        Me.IsNewRG.HeaderText = "IsNewRG"
        Me.IsNewRG.Name = "IsNewRG"
        Me.IsNewRG.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IsNewRG.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IsNewRG.Visible = False
        '
        'ExistingObject
        '
        Me.ExistingObject.HeaderText = "Existing"
        Me.ExistingObject.Name = "ExistingObject"
        Me.ExistingObject.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ExistingObject.Visible = False
        '
        'CheckBox_AdvancedRGLayout
        '
        Me.CheckBox_AdvancedRGLayout.AutoSize = True
        Me.CheckBox_AdvancedRGLayout.Location = New System.Drawing.Point(7, 80)
        Me.CheckBox_AdvancedRGLayout.Name = "CheckBox_AdvancedRGLayout"
        Me.CheckBox_AdvancedRGLayout.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox_AdvancedRGLayout.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_AdvancedRGLayout.TabIndex = 10
        Me.CheckBox_AdvancedRGLayout.Text = "Advanced RG Layout"
        Me.CheckBox_AdvancedRGLayout.UseVisualStyleBackColor = True
        '
        'GroupBox_SyncMirror
        '
        Me.GroupBox_SyncMirror.Controls.Add(Me.RadioButton_SyncMirror_Yes)
        Me.GroupBox_SyncMirror.Controls.Add(Me.RadioButton_SyncMirror_No)
        Me.GroupBox_SyncMirror.Location = New System.Drawing.Point(374, 13)
        Me.GroupBox_SyncMirror.Name = "GroupBox_SyncMirror"
        Me.GroupBox_SyncMirror.Size = New System.Drawing.Size(97, 91)
        Me.GroupBox_SyncMirror.TabIndex = 3
        Me.GroupBox_SyncMirror.TabStop = False
        Me.GroupBox_SyncMirror.Text = "SyncMirror"
        '
        'RadioButton_SyncMirror_Yes
        '
        Me.RadioButton_SyncMirror_Yes.AutoSize = True
        Me.RadioButton_SyncMirror_Yes.Location = New System.Drawing.Point(7, 49)
        Me.RadioButton_SyncMirror_Yes.Name = "RadioButton_SyncMirror_Yes"
        Me.RadioButton_SyncMirror_Yes.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton_SyncMirror_Yes.TabIndex = 1
        Me.RadioButton_SyncMirror_Yes.Text = "Yes"
        Me.RadioButton_SyncMirror_Yes.UseVisualStyleBackColor = True
        '
        'RadioButton_SyncMirror_No
        '
        Me.RadioButton_SyncMirror_No.AutoSize = True
        Me.RadioButton_SyncMirror_No.Checked = True
        Me.RadioButton_SyncMirror_No.Location = New System.Drawing.Point(7, 23)
        Me.RadioButton_SyncMirror_No.Name = "RadioButton_SyncMirror_No"
        Me.RadioButton_SyncMirror_No.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton_SyncMirror_No.TabIndex = 0
        Me.RadioButton_SyncMirror_No.TabStop = True
        Me.RadioButton_SyncMirror_No.Text = "No"
        Me.RadioButton_SyncMirror_No.UseVisualStyleBackColor = True
        '
        'RadioButton_SnapLock_Compliance
        '
        Me.RadioButton_SnapLock_Compliance.AutoSize = True
        Me.RadioButton_SnapLock_Compliance.Location = New System.Drawing.Point(7, 66)
        Me.RadioButton_SnapLock_Compliance.Name = "RadioButton_SnapLock_Compliance"
        Me.RadioButton_SnapLock_Compliance.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton_SnapLock_Compliance.TabIndex = 2
        Me.RadioButton_SnapLock_Compliance.Text = "Compliance"
        Me.RadioButton_SnapLock_Compliance.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Snap Reserve %"
        '
        'NumericUpDown_AggrSnapReserve
        '
        Me.NumericUpDown_AggrSnapReserve.Location = New System.Drawing.Point(122, 18)
        Me.NumericUpDown_AggrSnapReserve.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown_AggrSnapReserve.Name = "NumericUpDown_AggrSnapReserve"
        Me.NumericUpDown_AggrSnapReserve.Size = New System.Drawing.Size(52, 22)
        Me.NumericUpDown_AggrSnapReserve.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "RAID Type"
        '
        'ComboBox_RAIDType
        '
        Me.ComboBox_RAIDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_RAIDType.FormattingEnabled = True
        Me.ComboBox_RAIDType.Items.AddRange(New Object() {"RAID-DP", "RAID4", "RAID0"})
        Me.ComboBox_RAIDType.Location = New System.Drawing.Point(122, 46)
        Me.ComboBox_RAIDType.Name = "ComboBox_RAIDType"
        Me.ComboBox_RAIDType.Size = New System.Drawing.Size(89, 24)
        Me.ComboBox_RAIDType.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox_aggrBit)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_AggrSnapReserve)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.ComboBox_RAIDType)
        Me.GroupBox2.Controls.Add(Me.CheckBox_AdvancedRGLayout)
        Me.GroupBox2.Controls.Add(Me.GroupBox_SyncMirror)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(565, 113)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Aggregate Options"
        '
        'GroupBox_aggrBit
        '
        Me.GroupBox_aggrBit.Controls.Add(Me.RadioButton_64Bit)
        Me.GroupBox_aggrBit.Controls.Add(Me.RadioButton_32Bit)
        Me.GroupBox_aggrBit.Location = New System.Drawing.Point(477, 13)
        Me.GroupBox_aggrBit.Name = "GroupBox_aggrBit"
        Me.GroupBox_aggrBit.Size = New System.Drawing.Size(82, 91)
        Me.GroupBox_aggrBit.TabIndex = 11
        Me.GroupBox_aggrBit.TabStop = False
        Me.GroupBox_aggrBit.Text = "Aggr Bit"
        '
        'RadioButton_64Bit
        '
        Me.RadioButton_64Bit.AutoSize = True
        Me.RadioButton_64Bit.Location = New System.Drawing.Point(7, 50)
        Me.RadioButton_64Bit.Name = "RadioButton_64Bit"
        Me.RadioButton_64Bit.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton_64Bit.TabIndex = 1
        Me.RadioButton_64Bit.TabStop = True
        Me.RadioButton_64Bit.Text = "64-Bit"
        Me.RadioButton_64Bit.UseVisualStyleBackColor = True
        '
        'RadioButton_32Bit
        '
        Me.RadioButton_32Bit.AutoSize = True
        Me.RadioButton_32Bit.Location = New System.Drawing.Point(7, 23)
        Me.RadioButton_32Bit.Name = "RadioButton_32Bit"
        Me.RadioButton_32Bit.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton_32Bit.TabIndex = 0
        Me.RadioButton_32Bit.TabStop = True
        Me.RadioButton_32Bit.Text = "32-Bit"
        Me.RadioButton_32Bit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton_SnapLock_Compliance)
        Me.GroupBox3.Controls.Add(Me.RadioButton_SnapLock_Enterprise)
        Me.GroupBox3.Controls.Add(Me.RadioButton_SnapLock_None)
        Me.GroupBox3.Location = New System.Drawing.Point(243, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(124, 91)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "SnapLock"
        '
        'RadioButton_SnapLock_Enterprise
        '
        Me.RadioButton_SnapLock_Enterprise.AutoSize = True
        Me.RadioButton_SnapLock_Enterprise.Location = New System.Drawing.Point(7, 46)
        Me.RadioButton_SnapLock_Enterprise.Name = "RadioButton_SnapLock_Enterprise"
        Me.RadioButton_SnapLock_Enterprise.Size = New System.Drawing.Size(72, 17)
        Me.RadioButton_SnapLock_Enterprise.TabIndex = 1
        Me.RadioButton_SnapLock_Enterprise.Text = "Enterprise"
        Me.RadioButton_SnapLock_Enterprise.UseVisualStyleBackColor = True
        '
        'RadioButton_SnapLock_None
        '
        Me.RadioButton_SnapLock_None.AutoSize = True
        Me.RadioButton_SnapLock_None.Checked = True
        Me.RadioButton_SnapLock_None.Location = New System.Drawing.Point(7, 23)
        Me.RadioButton_SnapLock_None.Name = "RadioButton_SnapLock_None"
        Me.RadioButton_SnapLock_None.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton_SnapLock_None.TabIndex = 0
        Me.RadioButton_SnapLock_None.TabStop = True
        Me.RadioButton_SnapLock_None.Text = "None"
        Me.RadioButton_SnapLock_None.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(311, 385)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 17
        Me.Button_Clear.TabStop = False
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(405, 385)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 7
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'GroupBox_Naming
        '
        Me.GroupBox_Naming.Controls.Add(Me.Label2)
        Me.GroupBox_Naming.Controls.Add(Me.Label1)
        Me.GroupBox_Naming.Controls.Add(Me.ComboBox_Filer)
        Me.GroupBox_Naming.Controls.Add(Me.TextBox_AggrName)
        Me.GroupBox_Naming.Location = New System.Drawing.Point(14, 15)
        Me.GroupBox_Naming.Name = "GroupBox_Naming"
        Me.GroupBox_Naming.Size = New System.Drawing.Size(478, 77)
        Me.GroupBox_Naming.TabIndex = 15
        Me.GroupBox_Naming.TabStop = False
        Me.GroupBox_Naming.Text = "Naming"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ProgressBarAdv2
        '
        Me.ProgressBarAdv2.BackGradientEndColor = System.Drawing.Color.White
        Me.ProgressBarAdv2.BackGradientStartColor = System.Drawing.Color.LightGray
        Me.ProgressBarAdv2.BackMultipleColors = New System.Drawing.Color(-1) {}
        Me.ProgressBarAdv2.BackSegments = False
        Me.ProgressBarAdv2.BackTubeEndColor = System.Drawing.Color.White
        Me.ProgressBarAdv2.BackTubeStartColor = System.Drawing.Color.LightGray
        Me.ProgressBarAdv2.Border3DStyle = System.Windows.Forms.Border3DStyle.Bump
        Me.ProgressBarAdv2.BorderColor = System.Drawing.Color.Black
        Me.ProgressBarAdv2.CustomWaitingRender = False
        Me.ProgressBarAdv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBarAdv2.FontColor = System.Drawing.Color.Black
        Me.ProgressBarAdv2.ForegroundImage = Nothing
        Me.ProgressBarAdv2.ForeSegments = False
        Me.ProgressBarAdv2.GradientEndColor = System.Drawing.Color.Red
        Me.ProgressBarAdv2.GradientStartColor = System.Drawing.Color.LimeGreen
        Me.ProgressBarAdv2.Location = New System.Drawing.Point(27, 465)
        Me.ProgressBarAdv2.MultipleColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.Yellow, System.Drawing.Color.Red}
        Me.ProgressBarAdv2.Name = "ProgressBarAdv2"
        Me.ProgressBarAdv2.ProgressStyle = CType(3, Syncfusion.Windows.Forms.Tools.ProgressBarStyles)
        Me.ProgressBarAdv2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBarAdv2.SegmentWidth = 12
        Me.ProgressBarAdv2.Size = New System.Drawing.Size(465, 29)
        Me.ProgressBarAdv2.TabIndex = 29
        Me.ProgressBarAdv2.Text = "ProgressBarAdv2"
        Me.ProgressBarAdv2.TextShadow = False
        Me.ProgressBarAdv2.ThemesEnabled = False
        Me.ProgressBarAdv2.TubeEndColor = System.Drawing.Color.Black
        Me.ProgressBarAdv2.TubeStartColor = System.Drawing.Color.Lime
        Me.ProgressBarAdv2.Value = 0
        Me.ProgressBarAdv2.WaitingGradientWidth = 400
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(27, 429)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(465, 23)
        Me.Label_Status.TabIndex = 30
        Me.Label_Status.Text = "Status:"
        '
        'GroupBox_RGLayout
        '
        Me.GroupBox_RGLayout.Controls.Add(Me.Label_AggrChangedMsg)
        Me.GroupBox_RGLayout.Controls.Add(Me.DataGridView1)
        Me.GroupBox_RGLayout.Controls.Add(Me.btn_deleteDisks)
        Me.GroupBox_RGLayout.Controls.Add(Me.Label8)
        Me.GroupBox_RGLayout.Location = New System.Drawing.Point(503, 220)
        Me.GroupBox_RGLayout.Name = "GroupBox_RGLayout"
        Me.GroupBox_RGLayout.Size = New System.Drawing.Size(493, 365)
        Me.GroupBox_RGLayout.TabIndex = 31
        Me.GroupBox_RGLayout.TabStop = False
        Me.GroupBox_RGLayout.Text = "Advanced RG Layout"
        Me.GroupBox_RGLayout.Visible = False
        '
        'Label_AggrChangedMsg
        '
        Me.Label_AggrChangedMsg.AutoSize = True
        Me.Label_AggrChangedMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AggrChangedMsg.ForeColor = System.Drawing.Color.Red
        Me.Label_AggrChangedMsg.Location = New System.Drawing.Point(7, 329)
        Me.Label_AggrChangedMsg.Name = "Label_AggrChangedMsg"
        Me.Label_AggrChangedMsg.Size = New System.Drawing.Size(287, 26)
        Me.Label_AggrChangedMsg.TabIndex = 37
        Me.Label_AggrChangedMsg.Text = "Aggregate is updated. Click Save button to save " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the changes"
        Me.Label_AggrChangedMsg.Visible = False
        '
        'Label_SizeSummary
        '
        Me.Label_SizeSummary.AutoSize = True
        Me.Label_SizeSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SizeSummary.Location = New System.Drawing.Point(27, 514)
        Me.Label_SizeSummary.Name = "Label_SizeSummary"
        Me.Label_SizeSummary.Size = New System.Drawing.Size(52, 13)
        Me.Label_SizeSummary.TabIndex = 32
        Me.Label_SizeSummary.Text = "Label10"
        '
        'UserControl_Aggregates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label_SizeSummary)
        Me.Controls.Add(Me.GroupBox_RGLayout)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.GroupBox_Naming)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.ProgressBarAdv2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_Aggregates"
        Me.Size = New System.Drawing.Size(1011, 661)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_RGSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_SyncMirror.ResumeLayout(False)
        Me.GroupBox_SyncMirror.PerformLayout()
        CType(Me.NumericUpDown_AggrSnapReserve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_aggrBit.ResumeLayout(False)
        Me.GroupBox_aggrBit.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox_Naming.ResumeLayout(False)
        Me.GroupBox_Naming.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBarAdv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_RGLayout.ResumeLayout(False)
        Me.GroupBox_RGLayout.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Filer As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_AggrName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_RAIDType As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_DiskCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DiskSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_AggrSnapReserve As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_RGSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_SnapLock_None As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_SyncMirror As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_SyncMirror_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SyncMirror_No As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SnapLock_Compliance As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SnapLock_Enterprise As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Naming As System.Windows.Forms.GroupBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents CheckBox_AdvancedRGLayout As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBarAdv2 As Syncfusion.Windows.Forms.Tools.ProgressBarAdv
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label_Usable As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_MaxDisks As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnAddDisks As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btn_deleteDisks As System.Windows.Forms.Button
    Friend WithEvents CheckBox_newRG As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_RGLayout As System.Windows.Forms.GroupBox
    Friend WithEvents btn_cancelDisk As System.Windows.Forms.Button
    Friend WithEvents Label_AggrChangedMsg As System.Windows.Forms.Label
    Friend WithEvents Label_SizeSummary As System.Windows.Forms.Label
    Friend WithEvents RGID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DisksID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RGNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiskSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Disks As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RaidGroupSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsNewRG As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExistingObject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox_aggrBit As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_64Bit As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_32Bit As System.Windows.Forms.RadioButton
End Class
