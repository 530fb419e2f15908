Partial Class UserControl_Flexvols
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_Flexvols))
        Me.GroupBox_FlexvolOptions = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Manual = New System.Windows.Forms.RadioButton()
        Me.RadioButton_root = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SnapVaultDest = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SANAutoBoth = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SANAutoDelete = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SANFull = New System.Windows.Forms.RadioButton()
        Me.RadioButton_NAS = New System.Windows.Forms.RadioButton()
        Me.CheckBox_AutoSize = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_VolName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Aggregate = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Filer = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_VolumeSize = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_VolumeUnit = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_UsableSpace = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDown_FractionalReserve = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox_StoragePolicyManagement = New System.Windows.Forms.GroupBox()
        Me.ComboBox_DestroyList = New System.Windows.Forms.ComboBox()
        Me.Label_DestroyList = New System.Windows.Forms.Label()
        Me.TextBox_Prefix = New System.Windows.Forms.TextBox()
        Me.ComboBox_DeferDelete = New System.Windows.Forms.ComboBox()
        Me.Label_DeferDelete = New System.Windows.Forms.Label()
        Me.Label_TargetPercentage = New System.Windows.Forms.Label()
        Me.ComboBox_DeleteOrder = New System.Windows.Forms.ComboBox()
        Me.Label_Commitment = New System.Windows.Forms.Label()
        Me.ComboBox_Trigger = New System.Windows.Forms.ComboBox()
        Me.Label_DeleteOrder = New System.Windows.Forms.Label()
        Me.NumericUpDown_TargetFreeSpace = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_Commitment = New System.Windows.Forms.ComboBox()
        Me.Label_TargetFreeSpace = New System.Windows.Forms.Label()
        Me.Label_Trigger = New System.Windows.Forms.Label()
        Me.Label_TryFirst = New System.Windows.Forms.Label()
        Me.ComboBox_TryFirst = New System.Windows.Forms.ComboBox()
        Me.Label_AutoGrowMax = New System.Windows.Forms.Label()
        Me.Label_AutoGrowIncrement = New System.Windows.Forms.Label()
        Me.ComboBox_AutoGrowMaxUnit = New System.Windows.Forms.ComboBox()
        Me.CheckBox_AutoDelete = New System.Windows.Forms.CheckBox()
        Me.ComboBox_AutoGrowIncrementUnit = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_AutoGrowMax = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_AutoGrow = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_AutoGrowIncrement = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SnapReserve = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_SnapshotHourlySchedule = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown_SnapshotHourly = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_SnapshotNightly = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_SnapshotWeekly = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RB_Guarantee_none = New System.Windows.Forms.RadioButton()
        Me.RB_Guarantee_volume = New System.Windows.Forms.RadioButton()
        Me.TextBox_SIS_Schedule = New System.Windows.Forms.TextBox()
        Me.Label_SIS_Schedule = New System.Windows.Forms.Label()
        Me.CheckBox_SIS = New System.Windows.Forms.CheckBox()
        Me.ComboBox_SecurityStyle = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox_NoATimeUpdate = New System.Windows.Forms.CheckBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DataGridView_Volume = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox_NoSnap = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NoSnapDir = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CreateUCode = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ConvertUCode = New System.Windows.Forms.CheckBox()
        Me.CheckBox_NVFail = New System.Windows.Forms.CheckBox()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_SnapshotsToKeep = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox_FlexvolOptions.SuspendLayout()
        CType(Me.NumericUpDown_VolumeSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown_FractionalReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_StoragePolicyManagement.SuspendLayout()
        CType(Me.NumericUpDown_TargetFreeSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_AutoGrowMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_AutoGrowIncrement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SnapReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown_SnapshotHourly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SnapshotNightly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_SnapshotWeekly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView_Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown_SnapshotsToKeep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_FlexvolOptions
        '
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_Manual)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_root)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SnapVaultDest)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SANAutoBoth)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SANAutoDelete)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SANFull)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_NAS)
        Me.GroupBox_FlexvolOptions.Location = New System.Drawing.Point(548, 3)
        Me.GroupBox_FlexvolOptions.Name = "GroupBox_FlexvolOptions"
        Me.GroupBox_FlexvolOptions.Size = New System.Drawing.Size(245, 198)
        Me.GroupBox_FlexvolOptions.TabIndex = 0
        Me.GroupBox_FlexvolOptions.TabStop = False
        Me.GroupBox_FlexvolOptions.Text = "Volume Presets"
        '
        'RadioButton_Manual
        '
        Me.RadioButton_Manual.AutoSize = True
        Me.RadioButton_Manual.Location = New System.Drawing.Point(7, 154)
        Me.RadioButton_Manual.Name = "RadioButton_Manual"
        Me.RadioButton_Manual.Size = New System.Drawing.Size(60, 17)
        Me.RadioButton_Manual.TabIndex = 33
        Me.RadioButton_Manual.TabStop = True
        Me.RadioButton_Manual.Text = "Manual"
        Me.RadioButton_Manual.UseVisualStyleBackColor = True
        '
        'RadioButton_root
        '
        Me.RadioButton_root.AutoSize = True
        Me.RadioButton_root.Location = New System.Drawing.Point(7, 132)
        Me.RadioButton_root.Name = "RadioButton_root"
        Me.RadioButton_root.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton_root.TabIndex = 32
        Me.RadioButton_root.TabStop = True
        Me.RadioButton_root.Text = "Root"
        Me.RadioButton_root.UseVisualStyleBackColor = True
        '
        'RadioButton_SnapVaultDest
        '
        Me.RadioButton_SnapVaultDest.AutoSize = True
        Me.RadioButton_SnapVaultDest.Location = New System.Drawing.Point(7, 110)
        Me.RadioButton_SnapVaultDest.Name = "RadioButton_SnapVaultDest"
        Me.RadioButton_SnapVaultDest.Size = New System.Drawing.Size(130, 17)
        Me.RadioButton_SnapVaultDest.TabIndex = 5
        Me.RadioButton_SnapVaultDest.TabStop = True
        Me.RadioButton_SnapVaultDest.Text = "SnapVault Destination"
        Me.RadioButton_SnapVaultDest.UseVisualStyleBackColor = True
        '
        'RadioButton_SANAutoBoth
        '
        Me.RadioButton_SANAutoBoth.AutoSize = True
        Me.RadioButton_SANAutoBoth.Location = New System.Drawing.Point(7, 64)
        Me.RadioButton_SANAutoBoth.Name = "RadioButton_SANAutoBoth"
        Me.RadioButton_SANAutoBoth.Size = New System.Drawing.Size(180, 17)
        Me.RadioButton_SANAutoBoth.TabIndex = 4
        Me.RadioButton_SANAutoBoth.TabStop = True
        Me.RadioButton_SANAutoBoth.Text = "SAN - AutoGrow and AutoDelete"
        Me.RadioButton_SANAutoBoth.UseVisualStyleBackColor = True
        '
        'RadioButton_SANAutoDelete
        '
        Me.RadioButton_SANAutoDelete.AutoSize = True
        Me.RadioButton_SANAutoDelete.Location = New System.Drawing.Point(7, 41)
        Me.RadioButton_SANAutoDelete.Name = "RadioButton_SANAutoDelete"
        Me.RadioButton_SANAutoDelete.Size = New System.Drawing.Size(112, 17)
        Me.RadioButton_SANAutoDelete.TabIndex = 3
        Me.RadioButton_SANAutoDelete.TabStop = True
        Me.RadioButton_SANAutoDelete.Text = "SAN - Auto Delete"
        Me.RadioButton_SANAutoDelete.UseVisualStyleBackColor = True
        '
        'RadioButton_SANFull
        '
        Me.RadioButton_SANFull.AutoSize = True
        Me.RadioButton_SANFull.Location = New System.Drawing.Point(7, 87)
        Me.RadioButton_SANFull.Name = "RadioButton_SANFull"
        Me.RadioButton_SANFull.Size = New System.Drawing.Size(137, 17)
        Me.RadioButton_SANFull.TabIndex = 2
        Me.RadioButton_SANFull.TabStop = True
        Me.RadioButton_SANFull.Text = "SAN - Full Reservations"
        Me.RadioButton_SANFull.UseVisualStyleBackColor = True
        '
        'RadioButton_NAS
        '
        Me.RadioButton_NAS.AutoSize = True
        Me.RadioButton_NAS.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton_NAS.Name = "RadioButton_NAS"
        Me.RadioButton_NAS.Size = New System.Drawing.Size(47, 17)
        Me.RadioButton_NAS.TabIndex = 1
        Me.RadioButton_NAS.TabStop = True
        Me.RadioButton_NAS.Text = "NAS"
        Me.RadioButton_NAS.UseVisualStyleBackColor = True
        '
        'CheckBox_AutoSize
        '
        Me.CheckBox_AutoSize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_AutoSize.Location = New System.Drawing.Point(7, 42)
        Me.CheckBox_AutoSize.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_AutoSize.Name = "CheckBox_AutoSize"
        Me.CheckBox_AutoSize.Size = New System.Drawing.Size(192, 32)
        Me.CheckBox_AutoSize.TabIndex = 0
        Me.CheckBox_AutoSize.Text = "Automatically Size Volume"
        Me.ToolTip1.SetToolTip(Me.CheckBox_AutoSize, resources.GetString("CheckBox_AutoSize.ToolTip"))
        Me.CheckBox_AutoSize.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Volume Name"
        '
        'TextBox_VolName
        '
        Me.TextBox_VolName.Location = New System.Drawing.Point(106, 19)
        Me.TextBox_VolName.Name = "TextBox_VolName"
        Me.TextBox_VolName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_VolName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Aggregate"
        '
        'ComboBox_Aggregate
        '
        Me.ComboBox_Aggregate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Aggregate.FormattingEnabled = True
        Me.ComboBox_Aggregate.Location = New System.Drawing.Point(106, 46)
        Me.ComboBox_Aggregate.Name = "ComboBox_Aggregate"
        Me.ComboBox_Aggregate.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Aggregate.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Controller"
        '
        'ComboBox_Filer
        '
        Me.ComboBox_Filer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Filer.FormattingEnabled = True
        Me.ComboBox_Filer.Location = New System.Drawing.Point(106, 76)
        Me.ComboBox_Filer.Name = "ComboBox_Filer"
        Me.ComboBox_Filer.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Filer.TabIndex = 6
        '
        'NumericUpDown_VolumeSize
        '
        Me.NumericUpDown_VolumeSize.Location = New System.Drawing.Point(124, 17)
        Me.NumericUpDown_VolumeSize.Maximum = New Decimal(New Integer() {16384, 0, 0, 0})
        Me.NumericUpDown_VolumeSize.Name = "NumericUpDown_VolumeSize"
        Me.NumericUpDown_VolumeSize.Size = New System.Drawing.Size(117, 22)
        Me.NumericUpDown_VolumeSize.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Size"
        '
        'ComboBox_VolumeUnit
        '
        Me.ComboBox_VolumeUnit.FormattingEnabled = True
        Me.ComboBox_VolumeUnit.Items.AddRange(New Object() {"MiB", "GiB", "TiB"})
        Me.ComboBox_VolumeUnit.Location = New System.Drawing.Point(124, 46)
        Me.ComboBox_VolumeUnit.Name = "ComboBox_VolumeUnit"
        Me.ComboBox_VolumeUnit.Size = New System.Drawing.Size(61, 24)
        Me.ComboBox_VolumeUnit.TabIndex = 9
        Me.ComboBox_VolumeUnit.Text = "GiB"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Unit"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_UsableSpace)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_FractionalReserve)
        Me.GroupBox1.Controls.Add(Me.GroupBox_StoragePolicyManagement)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_SnapReserve)
        Me.GroupBox1.Controls.Add(Me.ComboBox_VolumeUnit)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_VolumeSize)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(873, 232)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sizing"
        '
        'Label_UsableSpace
        '
        Me.Label_UsableSpace.BackColor = System.Drawing.SystemColors.Info
        Me.Label_UsableSpace.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_UsableSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_UsableSpace.Location = New System.Drawing.Point(124, 151)
        Me.Label_UsableSpace.Name = "Label_UsableSpace"
        Me.Label_UsableSpace.Size = New System.Drawing.Size(76, 29)
        Me.Label_UsableSpace.TabIndex = 41
        Me.Label_UsableSpace.Text = "0"
        Me.Label_UsableSpace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label_UsableSpace, "Total size of all guaranteed space within this aggregate.")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(192, 107)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 16)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "%"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 108)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 16)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Fractional Reserve"
        '
        'NumericUpDown_FractionalReserve
        '
        Me.NumericUpDown_FractionalReserve.Location = New System.Drawing.Point(124, 102)
        Me.NumericUpDown_FractionalReserve.Name = "NumericUpDown_FractionalReserve"
        Me.NumericUpDown_FractionalReserve.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_FractionalReserve.TabIndex = 26
        '
        'GroupBox_StoragePolicyManagement
        '
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_DestroyList)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_DestroyList)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.TextBox_Prefix)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_DeferDelete)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_DeferDelete)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_TargetPercentage)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_DeleteOrder)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_Commitment)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_Trigger)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_DeleteOrder)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.NumericUpDown_TargetFreeSpace)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_Commitment)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_TargetFreeSpace)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_Trigger)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_TryFirst)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_TryFirst)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_AutoGrowMax)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_AutoGrowIncrement)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_AutoGrowMaxUnit)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.CheckBox_AutoDelete)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_AutoGrowIncrementUnit)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.NumericUpDown_AutoGrowMax)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.CheckBox_AutoGrow)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.NumericUpDown_AutoGrowIncrement)
        Me.GroupBox_StoragePolicyManagement.Location = New System.Drawing.Point(250, 13)
        Me.GroupBox_StoragePolicyManagement.Name = "GroupBox_StoragePolicyManagement"
        Me.GroupBox_StoragePolicyManagement.Size = New System.Drawing.Size(616, 203)
        Me.GroupBox_StoragePolicyManagement.TabIndex = 13
        Me.GroupBox_StoragePolicyManagement.TabStop = False
        Me.GroupBox_StoragePolicyManagement.Text = "Space Policy Management"
        '
        'ComboBox_DestroyList
        '
        Me.ComboBox_DestroyList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DestroyList.Enabled = False
        Me.ComboBox_DestroyList.FormattingEnabled = True
        Me.ComboBox_DestroyList.Items.AddRange(New Object() {"", "lun_clone", "vol_clone", "cifs_share"})
        Me.ComboBox_DestroyList.Location = New System.Drawing.Point(518, 41)
        Me.ComboBox_DestroyList.Name = "ComboBox_DestroyList"
        Me.ComboBox_DestroyList.Size = New System.Drawing.Size(97, 24)
        Me.ComboBox_DestroyList.TabIndex = 45
        Me.ComboBox_DestroyList.Visible = False
        '
        'Label_DestroyList
        '
        Me.Label_DestroyList.AutoSize = True
        Me.Label_DestroyList.Enabled = False
        Me.Label_DestroyList.Location = New System.Drawing.Point(521, 20)
        Me.Label_DestroyList.Name = "Label_DestroyList"
        Me.Label_DestroyList.Size = New System.Drawing.Size(78, 16)
        Me.Label_DestroyList.TabIndex = 44
        Me.Label_DestroyList.Text = "Destroy List"
        Me.Label_DestroyList.Visible = False
        '
        'TextBox_Prefix
        '
        Me.TextBox_Prefix.Location = New System.Drawing.Point(521, 152)
        Me.TextBox_Prefix.MaxLength = 15
        Me.TextBox_Prefix.Name = "TextBox_Prefix"
        Me.TextBox_Prefix.Size = New System.Drawing.Size(87, 22)
        Me.TextBox_Prefix.TabIndex = 43
        Me.TextBox_Prefix.Visible = False
        '
        'ComboBox_DeferDelete
        '
        Me.ComboBox_DeferDelete.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DeferDelete.Enabled = False
        Me.ComboBox_DeferDelete.FormattingEnabled = True
        Me.ComboBox_DeferDelete.Items.AddRange(New Object() {"", "user_created", "prefix"})
        Me.ComboBox_DeferDelete.Location = New System.Drawing.Point(401, 152)
        Me.ComboBox_DeferDelete.Name = "ComboBox_DeferDelete"
        Me.ComboBox_DeferDelete.Size = New System.Drawing.Size(112, 24)
        Me.ComboBox_DeferDelete.TabIndex = 42
        '
        'Label_DeferDelete
        '
        Me.Label_DeferDelete.AutoSize = True
        Me.Label_DeferDelete.Enabled = False
        Me.Label_DeferDelete.Location = New System.Drawing.Point(278, 156)
        Me.Label_DeferDelete.Name = "Label_DeferDelete"
        Me.Label_DeferDelete.Size = New System.Drawing.Size(79, 16)
        Me.Label_DeferDelete.TabIndex = 41
        Me.Label_DeferDelete.Text = "Defer Delete"
        '
        'Label_TargetPercentage
        '
        Me.Label_TargetPercentage.AutoSize = True
        Me.Label_TargetPercentage.Enabled = False
        Me.Label_TargetPercentage.Location = New System.Drawing.Point(497, 128)
        Me.Label_TargetPercentage.Name = "Label_TargetPercentage"
        Me.Label_TargetPercentage.Size = New System.Drawing.Size(20, 16)
        Me.Label_TargetPercentage.TabIndex = 40
        Me.Label_TargetPercentage.Text = "%"
        '
        'ComboBox_DeleteOrder
        '
        Me.ComboBox_DeleteOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DeleteOrder.Enabled = False
        Me.ComboBox_DeleteOrder.FormattingEnabled = True
        Me.ComboBox_DeleteOrder.Items.AddRange(New Object() {"", "newest_first", "oldest_first"})
        Me.ComboBox_DeleteOrder.Location = New System.Drawing.Point(401, 97)
        Me.ComboBox_DeleteOrder.Name = "ComboBox_DeleteOrder"
        Me.ComboBox_DeleteOrder.Size = New System.Drawing.Size(112, 24)
        Me.ComboBox_DeleteOrder.TabIndex = 39
        '
        'Label_Commitment
        '
        Me.Label_Commitment.AutoSize = True
        Me.Label_Commitment.Enabled = False
        Me.Label_Commitment.Location = New System.Drawing.Point(278, 45)
        Me.Label_Commitment.Name = "Label_Commitment"
        Me.Label_Commitment.Size = New System.Drawing.Size(82, 16)
        Me.Label_Commitment.TabIndex = 38
        Me.Label_Commitment.Text = "Commitment"
        '
        'ComboBox_Trigger
        '
        Me.ComboBox_Trigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Trigger.Enabled = False
        Me.ComboBox_Trigger.FormattingEnabled = True
        Me.ComboBox_Trigger.Items.AddRange(New Object() {"", "volume", "snap_reserve", "space_reserve"})
        Me.ComboBox_Trigger.Location = New System.Drawing.Point(401, 69)
        Me.ComboBox_Trigger.Name = "ComboBox_Trigger"
        Me.ComboBox_Trigger.Size = New System.Drawing.Size(112, 24)
        Me.ComboBox_Trigger.TabIndex = 37
        '
        'Label_DeleteOrder
        '
        Me.Label_DeleteOrder.AutoSize = True
        Me.Label_DeleteOrder.Enabled = False
        Me.Label_DeleteOrder.Location = New System.Drawing.Point(278, 101)
        Me.Label_DeleteOrder.Name = "Label_DeleteOrder"
        Me.Label_DeleteOrder.Size = New System.Drawing.Size(81, 16)
        Me.Label_DeleteOrder.TabIndex = 36
        Me.Label_DeleteOrder.Text = "Delete Order"
        '
        'NumericUpDown_TargetFreeSpace
        '
        Me.NumericUpDown_TargetFreeSpace.Enabled = False
        Me.NumericUpDown_TargetFreeSpace.Location = New System.Drawing.Point(428, 125)
        Me.NumericUpDown_TargetFreeSpace.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NumericUpDown_TargetFreeSpace.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_TargetFreeSpace.Name = "NumericUpDown_TargetFreeSpace"
        Me.NumericUpDown_TargetFreeSpace.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_TargetFreeSpace.TabIndex = 35
        Me.NumericUpDown_TargetFreeSpace.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'ComboBox_Commitment
        '
        Me.ComboBox_Commitment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Commitment.Enabled = False
        Me.ComboBox_Commitment.FormattingEnabled = True
        Me.ComboBox_Commitment.Items.AddRange(New Object() {"", "try", "disrupt", "destroy"})
        Me.ComboBox_Commitment.Location = New System.Drawing.Point(401, 41)
        Me.ComboBox_Commitment.Name = "ComboBox_Commitment"
        Me.ComboBox_Commitment.Size = New System.Drawing.Size(112, 24)
        Me.ComboBox_Commitment.TabIndex = 34
        '
        'Label_TargetFreeSpace
        '
        Me.Label_TargetFreeSpace.AutoSize = True
        Me.Label_TargetFreeSpace.Enabled = False
        Me.Label_TargetFreeSpace.Location = New System.Drawing.Point(278, 131)
        Me.Label_TargetFreeSpace.Name = "Label_TargetFreeSpace"
        Me.Label_TargetFreeSpace.Size = New System.Drawing.Size(114, 16)
        Me.Label_TargetFreeSpace.TabIndex = 33
        Me.Label_TargetFreeSpace.Text = "Target Free Space"
        '
        'Label_Trigger
        '
        Me.Label_Trigger.AutoSize = True
        Me.Label_Trigger.Enabled = False
        Me.Label_Trigger.Location = New System.Drawing.Point(278, 73)
        Me.Label_Trigger.Name = "Label_Trigger"
        Me.Label_Trigger.Size = New System.Drawing.Size(47, 16)
        Me.Label_Trigger.TabIndex = 32
        Me.Label_Trigger.Text = "Trigger"
        '
        'Label_TryFirst
        '
        Me.Label_TryFirst.AutoSize = True
        Me.Label_TryFirst.Enabled = False
        Me.Label_TryFirst.Location = New System.Drawing.Point(7, 140)
        Me.Label_TryFirst.Name = "Label_TryFirst"
        Me.Label_TryFirst.Size = New System.Drawing.Size(56, 16)
        Me.Label_TryFirst.TabIndex = 31
        Me.Label_TryFirst.Text = "Try First"
        '
        'ComboBox_TryFirst
        '
        Me.ComboBox_TryFirst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TryFirst.Enabled = False
        Me.ComboBox_TryFirst.FormattingEnabled = True
        Me.ComboBox_TryFirst.Items.AddRange(New Object() {"", "volume_grow", "snap_delete"})
        Me.ComboBox_TryFirst.Location = New System.Drawing.Point(132, 127)
        Me.ComboBox_TryFirst.Name = "ComboBox_TryFirst"
        Me.ComboBox_TryFirst.Size = New System.Drawing.Size(112, 24)
        Me.ComboBox_TryFirst.TabIndex = 7
        '
        'Label_AutoGrowMax
        '
        Me.Label_AutoGrowMax.AutoSize = True
        Me.Label_AutoGrowMax.Enabled = False
        Me.Label_AutoGrowMax.Location = New System.Drawing.Point(7, 73)
        Me.Label_AutoGrowMax.Name = "Label_AutoGrowMax"
        Me.Label_AutoGrowMax.Size = New System.Drawing.Size(94, 16)
        Me.Label_AutoGrowMax.TabIndex = 30
        Me.Label_AutoGrowMax.Text = "AutoGrow Max"
        '
        'Label_AutoGrowIncrement
        '
        Me.Label_AutoGrowIncrement.AutoSize = True
        Me.Label_AutoGrowIncrement.Enabled = False
        Me.Label_AutoGrowIncrement.Location = New System.Drawing.Point(7, 45)
        Me.Label_AutoGrowIncrement.Name = "Label_AutoGrowIncrement"
        Me.Label_AutoGrowIncrement.Size = New System.Drawing.Size(126, 16)
        Me.Label_AutoGrowIncrement.TabIndex = 26
        Me.Label_AutoGrowIncrement.Text = "AutoGrow Increment"
        '
        'ComboBox_AutoGrowMaxUnit
        '
        Me.ComboBox_AutoGrowMaxUnit.Enabled = False
        Me.ComboBox_AutoGrowMaxUnit.FormattingEnabled = True
        Me.ComboBox_AutoGrowMaxUnit.Items.AddRange(New Object() {"MiB", "GiB", "TiB"})
        Me.ComboBox_AutoGrowMaxUnit.Location = New System.Drawing.Point(201, 69)
        Me.ComboBox_AutoGrowMaxUnit.Name = "ComboBox_AutoGrowMaxUnit"
        Me.ComboBox_AutoGrowMaxUnit.Size = New System.Drawing.Size(44, 24)
        Me.ComboBox_AutoGrowMaxUnit.TabIndex = 29
        Me.ComboBox_AutoGrowMaxUnit.Text = "GiB"
        '
        'CheckBox_AutoDelete
        '
        Me.CheckBox_AutoDelete.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_AutoDelete.Location = New System.Drawing.Point(276, 18)
        Me.CheckBox_AutoDelete.Name = "CheckBox_AutoDelete"
        Me.CheckBox_AutoDelete.Size = New System.Drawing.Size(238, 21)
        Me.CheckBox_AutoDelete.TabIndex = 3
        Me.CheckBox_AutoDelete.Text = "Snapshot Auto-Delete?"
        Me.CheckBox_AutoDelete.UseVisualStyleBackColor = True
        '
        'ComboBox_AutoGrowIncrementUnit
        '
        Me.ComboBox_AutoGrowIncrementUnit.Enabled = False
        Me.ComboBox_AutoGrowIncrementUnit.FormattingEnabled = True
        Me.ComboBox_AutoGrowIncrementUnit.Items.AddRange(New Object() {"MiB", "GiB", "TiB"})
        Me.ComboBox_AutoGrowIncrementUnit.Location = New System.Drawing.Point(201, 41)
        Me.ComboBox_AutoGrowIncrementUnit.Name = "ComboBox_AutoGrowIncrementUnit"
        Me.ComboBox_AutoGrowIncrementUnit.Size = New System.Drawing.Size(44, 24)
        Me.ComboBox_AutoGrowIncrementUnit.TabIndex = 27
        Me.ComboBox_AutoGrowIncrementUnit.Text = "GiB"
        '
        'NumericUpDown_AutoGrowMax
        '
        Me.NumericUpDown_AutoGrowMax.Enabled = False
        Me.NumericUpDown_AutoGrowMax.Location = New System.Drawing.Point(132, 70)
        Me.NumericUpDown_AutoGrowMax.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NumericUpDown_AutoGrowMax.Name = "NumericUpDown_AutoGrowMax"
        Me.NumericUpDown_AutoGrowMax.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_AutoGrowMax.TabIndex = 28
        '
        'CheckBox_AutoGrow
        '
        Me.CheckBox_AutoGrow.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_AutoGrow.Location = New System.Drawing.Point(7, 18)
        Me.CheckBox_AutoGrow.Name = "CheckBox_AutoGrow"
        Me.CheckBox_AutoGrow.Size = New System.Drawing.Size(238, 21)
        Me.CheckBox_AutoGrow.TabIndex = 2
        Me.CheckBox_AutoGrow.Text = "Volume Auto-Grow?"
        Me.CheckBox_AutoGrow.UseVisualStyleBackColor = True
        '
        'NumericUpDown_AutoGrowIncrement
        '
        Me.NumericUpDown_AutoGrowIncrement.Enabled = False
        Me.NumericUpDown_AutoGrowIncrement.Location = New System.Drawing.Point(132, 42)
        Me.NumericUpDown_AutoGrowIncrement.Maximum = New Decimal(New Integer() {16000, 0, 0, 0})
        Me.NumericUpDown_AutoGrowIncrement.Name = "NumericUpDown_AutoGrowIncrement"
        Me.NumericUpDown_AutoGrowIncrement.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_AutoGrowIncrement.TabIndex = 26
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(192, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 16)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Snap Reserve"
        '
        'NumericUpDown_SnapReserve
        '
        Me.NumericUpDown_SnapReserve.Location = New System.Drawing.Point(124, 75)
        Me.NumericUpDown_SnapReserve.Name = "NumericUpDown_SnapReserve"
        Me.NumericUpDown_SnapReserve.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapReserve.TabIndex = 23
        Me.NumericUpDown_SnapReserve.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 154)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 17)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Usable Size"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(208, 154)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 17)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "GiB"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(232, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "________________________________"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox_VolName)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Filer)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Aggregate)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 198)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Naming"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.TextBox_SnapshotHourlySchedule)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_SnapshotHourly)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_SnapshotNightly)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_SnapshotWeekly)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(873, 55)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Snapshot Schedule"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(416, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(18, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "@"
        '
        'TextBox_SnapshotHourlySchedule
        '
        Me.TextBox_SnapshotHourlySchedule.Location = New System.Drawing.Point(446, 20)
        Me.TextBox_SnapshotHourlySchedule.Name = "TextBox_SnapshotHourlySchedule"
        Me.TextBox_SnapshotHourlySchedule.Size = New System.Drawing.Size(138, 22)
        Me.TextBox_SnapshotHourlySchedule.TabIndex = 35
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(290, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Hourly"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(148, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Nightly"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Weekly"
        '
        'NumericUpDown_SnapshotHourly
        '
        Me.NumericUpDown_SnapshotHourly.Location = New System.Drawing.Point(348, 20)
        Me.NumericUpDown_SnapshotHourly.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_SnapshotHourly.Name = "NumericUpDown_SnapshotHourly"
        Me.NumericUpDown_SnapshotHourly.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapshotHourly.TabIndex = 28
        '
        'NumericUpDown_SnapshotNightly
        '
        Me.NumericUpDown_SnapshotNightly.Location = New System.Drawing.Point(209, 22)
        Me.NumericUpDown_SnapshotNightly.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_SnapshotNightly.Name = "NumericUpDown_SnapshotNightly"
        Me.NumericUpDown_SnapshotNightly.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapshotNightly.TabIndex = 27
        '
        'NumericUpDown_SnapshotWeekly
        '
        Me.NumericUpDown_SnapshotWeekly.Location = New System.Drawing.Point(71, 20)
        Me.NumericUpDown_SnapshotWeekly.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_SnapshotWeekly.Name = "NumericUpDown_SnapshotWeekly"
        Me.NumericUpDown_SnapshotWeekly.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapshotWeekly.TabIndex = 26
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.TextBox_SIS_Schedule)
        Me.GroupBox3.Controls.Add(Me.Label_SIS_Schedule)
        Me.GroupBox3.Controls.Add(Me.CheckBox_SIS)
        Me.GroupBox3.Controls.Add(Me.ComboBox_SecurityStyle)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.CheckBox_AutoSize)
        Me.GroupBox3.Location = New System.Drawing.Point(329, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(212, 198)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Flexible Volume Options"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RB_Guarantee_none)
        Me.GroupBox7.Controls.Add(Me.RB_Guarantee_volume)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 141)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(189, 46)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Space Guarantee"
        '
        'RB_Guarantee_none
        '
        Me.RB_Guarantee_none.AutoSize = True
        Me.RB_Guarantee_none.Location = New System.Drawing.Point(101, 17)
        Me.RB_Guarantee_none.Name = "RB_Guarantee_none"
        Me.RB_Guarantee_none.Size = New System.Drawing.Size(51, 17)
        Me.RB_Guarantee_none.TabIndex = 41
        Me.RB_Guarantee_none.Text = "None"
        Me.RB_Guarantee_none.UseVisualStyleBackColor = True
        '
        'RB_Guarantee_volume
        '
        Me.RB_Guarantee_volume.AutoSize = True
        Me.RB_Guarantee_volume.Checked = True
        Me.RB_Guarantee_volume.Location = New System.Drawing.Point(7, 17)
        Me.RB_Guarantee_volume.Name = "RB_Guarantee_volume"
        Me.RB_Guarantee_volume.Size = New System.Drawing.Size(60, 17)
        Me.RB_Guarantee_volume.TabIndex = 40
        Me.RB_Guarantee_volume.TabStop = True
        Me.RB_Guarantee_volume.Text = "Volume"
        Me.RB_Guarantee_volume.UseVisualStyleBackColor = True
        '
        'TextBox_SIS_Schedule
        '
        Me.TextBox_SIS_Schedule.Location = New System.Drawing.Point(105, 95)
        Me.TextBox_SIS_Schedule.Name = "TextBox_SIS_Schedule"
        Me.TextBox_SIS_Schedule.Size = New System.Drawing.Size(94, 22)
        Me.TextBox_SIS_Schedule.TabIndex = 37
        '
        'Label_SIS_Schedule
        '
        Me.Label_SIS_Schedule.AutoSize = True
        Me.Label_SIS_Schedule.Location = New System.Drawing.Point(7, 99)
        Me.Label_SIS_Schedule.Name = "Label_SIS_Schedule"
        Me.Label_SIS_Schedule.Size = New System.Drawing.Size(87, 16)
        Me.Label_SIS_Schedule.TabIndex = 36
        Me.Label_SIS_Schedule.Text = "SIS Schedule"
        '
        'CheckBox_SIS
        '
        Me.CheckBox_SIS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_SIS.Location = New System.Drawing.Point(7, 71)
        Me.CheckBox_SIS.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_SIS.Name = "CheckBox_SIS"
        Me.CheckBox_SIS.Size = New System.Drawing.Size(192, 21)
        Me.CheckBox_SIS.TabIndex = 32
        Me.CheckBox_SIS.Text = "De-dupe"
        Me.CheckBox_SIS.UseVisualStyleBackColor = True
        '
        'ComboBox_SecurityStyle
        '
        Me.ComboBox_SecurityStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SecurityStyle.FormattingEnabled = True
        Me.ComboBox_SecurityStyle.Items.AddRange(New Object() {"unix", "ntfs", "mixed"})
        Me.ComboBox_SecurityStyle.Location = New System.Drawing.Point(105, 17)
        Me.ComboBox_SecurityStyle.Name = "ComboBox_SecurityStyle"
        Me.ComboBox_SecurityStyle.Size = New System.Drawing.Size(94, 24)
        Me.ComboBox_SecurityStyle.TabIndex = 30
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 16)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Security Style"
        '
        'CheckBox_NoATimeUpdate
        '
        Me.CheckBox_NoATimeUpdate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NoATimeUpdate.Location = New System.Drawing.Point(3, 18)
        Me.CheckBox_NoATimeUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_NoATimeUpdate.Name = "CheckBox_NoATimeUpdate"
        Me.CheckBox_NoATimeUpdate.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_NoATimeUpdate.TabIndex = 38
        Me.CheckBox_NoATimeUpdate.Text = "No atime update"
        Me.ToolTip1.SetToolTip(Me.CheckBox_NoATimeUpdate, resources.GetString("CheckBox_NoATimeUpdate.ToolTip"))
        Me.CheckBox_NoATimeUpdate.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(707, 513)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 37
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(612, 513)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 38
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DataGridView_Volume)
        Me.GroupBox5.Location = New System.Drawing.Point(1, 549)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(793, 197)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Volume Explorer"
        '
        'DataGridView_Volume
        '
        Me.DataGridView_Volume.AllowUserToAddRows = False
        Me.DataGridView_Volume.AllowUserToOrderColumns = True
        Me.DataGridView_Volume.AllowUserToResizeRows = False
        Me.DataGridView_Volume.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Volume.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Volume.Location = New System.Drawing.Point(3, 18)
        Me.DataGridView_Volume.Name = "DataGridView_Volume"
        Me.DataGridView_Volume.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView_Volume.Size = New System.Drawing.Size(787, 176)
        Me.DataGridView_Volume.TabIndex = 0
        '
        'CheckBox_NoSnap
        '
        Me.CheckBox_NoSnap.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NoSnap.Location = New System.Drawing.Point(3, 40)
        Me.CheckBox_NoSnap.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_NoSnap.Name = "CheckBox_NoSnap"
        Me.CheckBox_NoSnap.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_NoSnap.TabIndex = 39
        Me.CheckBox_NoSnap.Text = "No Snap"
        Me.ToolTip1.SetToolTip(Me.CheckBox_NoSnap, "If this option is on, it disables automatic snapshots on the volume. The default " & _
                "setting is off. ")
        Me.CheckBox_NoSnap.UseVisualStyleBackColor = True
        '
        'CheckBox_NoSnapDir
        '
        Me.CheckBox_NoSnapDir.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NoSnapDir.Location = New System.Drawing.Point(3, 64)
        Me.CheckBox_NoSnapDir.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_NoSnapDir.Name = "CheckBox_NoSnapDir"
        Me.CheckBox_NoSnapDir.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_NoSnapDir.TabIndex = 40
        Me.CheckBox_NoSnapDir.Text = "No Snap Dir"
        Me.ToolTip1.SetToolTip(Me.CheckBox_NoSnapDir, resources.GetString("CheckBox_NoSnapDir.ToolTip"))
        Me.CheckBox_NoSnapDir.UseVisualStyleBackColor = True
        '
        'CheckBox_CreateUCode
        '
        Me.CheckBox_CreateUCode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_CreateUCode.Location = New System.Drawing.Point(3, 88)
        Me.CheckBox_CreateUCode.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_CreateUCode.Name = "CheckBox_CreateUCode"
        Me.CheckBox_CreateUCode.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_CreateUCode.TabIndex = 41
        Me.CheckBox_CreateUCode.Text = "Create Ucode"
        Me.ToolTip1.SetToolTip(Me.CheckBox_CreateUCode, resources.GetString("CheckBox_CreateUCode.ToolTip"))
        Me.CheckBox_CreateUCode.UseVisualStyleBackColor = True
        '
        'CheckBox_ConvertUCode
        '
        Me.CheckBox_ConvertUCode.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_ConvertUCode.Location = New System.Drawing.Point(3, 109)
        Me.CheckBox_ConvertUCode.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_ConvertUCode.Name = "CheckBox_ConvertUCode"
        Me.CheckBox_ConvertUCode.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_ConvertUCode.TabIndex = 42
        Me.CheckBox_ConvertUCode.Text = "Convert Ucode"
        Me.ToolTip1.SetToolTip(Me.CheckBox_ConvertUCode, resources.GetString("CheckBox_ConvertUCode.ToolTip"))
        Me.CheckBox_ConvertUCode.UseVisualStyleBackColor = True
        '
        'CheckBox_NVFail
        '
        Me.CheckBox_NVFail.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_NVFail.Location = New System.Drawing.Point(3, 132)
        Me.CheckBox_NVFail.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_NVFail.Name = "CheckBox_NVFail"
        Me.CheckBox_NVFail.Size = New System.Drawing.Size(204, 21)
        Me.CheckBox_NVFail.TabIndex = 43
        Me.CheckBox_NVFail.Text = "NVFail"
        Me.ToolTip1.SetToolTip(Me.CheckBox_NVFail, resources.GetString("CheckBox_NVFail.ToolTip"))
        Me.CheckBox_NVFail.UseVisualStyleBackColor = True
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(0, 513)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(605, 29)
        Me.Label_Status.TabIndex = 40
        Me.Label_Status.Text = "Status:"
        Me.Label_Status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.NumericUpDown_SnapshotsToKeep)
        Me.GroupBox6.Location = New System.Drawing.Point(882, 428)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(178, 62)
        Me.GroupBox6.TabIndex = 37
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Snapshots To Keep"
        Me.GroupBox6.Visible = False
        '
        'NumericUpDown_SnapshotsToKeep
        '
        Me.NumericUpDown_SnapshotsToKeep.Location = New System.Drawing.Point(13, 22)
        Me.NumericUpDown_SnapshotsToKeep.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_SnapshotsToKeep.Name = "NumericUpDown_SnapshotsToKeep"
        Me.NumericUpDown_SnapshotsToKeep.Size = New System.Drawing.Size(62, 22)
        Me.NumericUpDown_SnapshotsToKeep.TabIndex = 26
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox_NVFail)
        Me.GroupBox8.Controls.Add(Me.CheckBox_ConvertUCode)
        Me.GroupBox8.Controls.Add(Me.CheckBox_CreateUCode)
        Me.GroupBox8.Controls.Add(Me.CheckBox_NoSnapDir)
        Me.GroupBox8.Controls.Add(Me.CheckBox_NoSnap)
        Me.GroupBox8.Controls.Add(Me.CheckBox_NoATimeUpdate)
        Me.GroupBox8.Location = New System.Drawing.Point(800, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(233, 198)
        Me.GroupBox8.TabIndex = 41
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Detailed Volume Options"
        '
        'UserControl_Flexvols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_FlexvolOptions)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_Flexvols"
        Me.Size = New System.Drawing.Size(1232, 759)
        Me.GroupBox_FlexvolOptions.ResumeLayout(False)
        Me.GroupBox_FlexvolOptions.PerformLayout()
        CType(Me.NumericUpDown_VolumeSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown_FractionalReserve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_StoragePolicyManagement.ResumeLayout(False)
        Me.GroupBox_StoragePolicyManagement.PerformLayout()
        CType(Me.NumericUpDown_TargetFreeSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_AutoGrowMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_AutoGrowIncrement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SnapReserve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown_SnapshotHourly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SnapshotNightly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_SnapshotWeekly, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView_Volume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.NumericUpDown_SnapshotsToKeep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
