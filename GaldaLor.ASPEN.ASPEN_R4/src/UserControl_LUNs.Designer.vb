<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_LUNs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_LUNs))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Volume = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_LUNName = New System.Windows.Forms.TextBox()
        Me.ComboBox_Controller = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Qtree = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RadioButton_Total = New System.Windows.Forms.RadioButton()
        Me.RadioButton_PerBackup = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown_SpaceForChanges = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_ChangePerBackup = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_BackupsToRetain = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TextBox_FractionalReserveSizeGB = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_LUNSizeGB = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox_ChangesSizeGB = New System.Windows.Forms.TextBox()
        Me.TextBox_EffectiveSizeGB = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_FractionalReservePct = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox_LUNUnit = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_LUNSize = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox_StoragePolicyManagement = New System.Windows.Forms.GroupBox()
        Me.TextBox_LUNID = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NumericUpDown_AllocatedPct = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_ResourceGroup = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox_MappedTo = New System.Windows.Forms.ComboBox()
        Me.Label_MappedTo = New System.Windows.Forms.Label()
        Me.TextBox_Comment = New System.Windows.Forms.TextBox()
        Me.Label_Comment = New System.Windows.Forms.Label()
        Me.Label_AutoGrowIncrement = New System.Windows.Forms.Label()
        Me.ComboBox_LUNType = New System.Windows.Forms.ComboBox()
        Me.CheckBox_LUNReservation = New System.Windows.Forms.CheckBox()
        Me.ListBox_MappedTo = New System.Windows.Forms.ListBox()
        Me.GroupBox_FlexvolOptions = New System.Windows.Forms.GroupBox()
        Me.RadioButton_SDU = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SDW_Cluster = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SDW = New System.Windows.Forms.RadioButton()
        Me.RadioButton_iGroup = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TextBox_MountPoint = New System.Windows.Forms.TextBox()
        Me.Label_MountPoint = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown_SpaceForChanges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_ChangePerBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_BackupsToRetain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown_LUNSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_StoragePolicyManagement.SuspendLayout()
        CType(Me.NumericUpDown_AllocatedPct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_FlexvolOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Volume)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.TextBox_LUNName)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Controller)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBox_Qtree)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(457, 133)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Naming"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(7, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Controller"
        '
        'ComboBox_Volume
        '
        Me.ComboBox_Volume.AllowDrop = True
        Me.ComboBox_Volume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Volume.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_Volume.FormattingEnabled = True
        Me.ComboBox_Volume.Location = New System.Drawing.Point(112, 72)
        Me.ComboBox_Volume.Name = "ComboBox_Volume"
        Me.ComboBox_Volume.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Volume.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "LUN Name"
        '
        'TextBox_LUNName
        '
        Me.TextBox_LUNName.Location = New System.Drawing.Point(112, 19)
        Me.TextBox_LUNName.Name = "TextBox_LUNName"
        Me.TextBox_LUNName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_LUNName.TabIndex = 2
        '
        'ComboBox_Controller
        '
        Me.ComboBox_Controller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controller.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_Controller.FormattingEnabled = True
        Me.ComboBox_Controller.Location = New System.Drawing.Point(112, 99)
        Me.ComboBox_Controller.Name = "ComboBox_Controller"
        Me.ComboBox_Controller.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Controller.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(7, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Qtree"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(7, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Volume"
        '
        'ComboBox_Qtree
        '
        Me.ComboBox_Qtree.AllowDrop = True
        Me.ComboBox_Qtree.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Qtree.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_Qtree.FormattingEnabled = True
        Me.ComboBox_Qtree.Location = New System.Drawing.Point(112, 45)
        Me.ComboBox_Qtree.Name = "ComboBox_Qtree"
        Me.ComboBox_Qtree.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Qtree.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox_FractionalReservePct)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ComboBox_LUNUnit)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_LUNSize)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 148)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(455, 241)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sizing"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.RadioButton_Total)
        Me.GroupBox4.Controls.Add(Me.RadioButton_PerBackup)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_SpaceForChanges)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_ChangePerBackup)
        Me.GroupBox4.Controls.Add(Me.NumericUpDown_BackupsToRetain)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 50)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(292, 82)
        Me.GroupBox4.TabIndex = 44
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Space for Snapshots"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(191, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 16)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "%"
        '
        'RadioButton_Total
        '
        Me.RadioButton_Total.AutoSize = True
        Me.RadioButton_Total.Checked = True
        Me.RadioButton_Total.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_Total.Location = New System.Drawing.Point(21, 49)
        Me.RadioButton_Total.Name = "RadioButton_Total"
        Me.RadioButton_Total.Size = New System.Drawing.Size(94, 20)
        Me.RadioButton_Total.TabIndex = 43
        Me.RadioButton_Total.TabStop = True
        Me.RadioButton_Total.Text = "Total Space"
        Me.RadioButton_Total.UseVisualStyleBackColor = True
        '
        'RadioButton_PerBackup
        '
        Me.RadioButton_PerBackup.AutoSize = True
        Me.RadioButton_PerBackup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_PerBackup.Location = New System.Drawing.Point(21, 20)
        Me.RadioButton_PerBackup.Name = "RadioButton_PerBackup"
        Me.RadioButton_PerBackup.Size = New System.Drawing.Size(94, 20)
        Me.RadioButton_PerBackup.TabIndex = 38
        Me.RadioButton_PerBackup.Text = "Per Backup"
        Me.RadioButton_PerBackup.UseVisualStyleBackColor = True
        '
        'NumericUpDown_SpaceForChanges
        '
        Me.NumericUpDown_SpaceForChanges.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.NumericUpDown_SpaceForChanges.Location = New System.Drawing.Point(138, 47)
        Me.NumericUpDown_SpaceForChanges.Name = "NumericUpDown_SpaceForChanges"
        Me.NumericUpDown_SpaceForChanges.Size = New System.Drawing.Size(51, 22)
        Me.NumericUpDown_SpaceForChanges.TabIndex = 23
        Me.NumericUpDown_SpaceForChanges.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDown_SpaceForChanges, "Total Change % for all backups")
        Me.NumericUpDown_SpaceForChanges.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NumericUpDown_ChangePerBackup
        '
        Me.NumericUpDown_ChangePerBackup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.NumericUpDown_ChangePerBackup.Location = New System.Drawing.Point(217, 19)
        Me.NumericUpDown_ChangePerBackup.Name = "NumericUpDown_ChangePerBackup"
        Me.NumericUpDown_ChangePerBackup.Size = New System.Drawing.Size(51, 22)
        Me.NumericUpDown_ChangePerBackup.TabIndex = 41
        Me.NumericUpDown_ChangePerBackup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDown_ChangePerBackup, "Percentage of change per backup")
        Me.NumericUpDown_ChangePerBackup.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDown_BackupsToRetain
        '
        Me.NumericUpDown_BackupsToRetain.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.NumericUpDown_BackupsToRetain.Location = New System.Drawing.Point(138, 17)
        Me.NumericUpDown_BackupsToRetain.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_BackupsToRetain.Name = "NumericUpDown_BackupsToRetain"
        Me.NumericUpDown_BackupsToRetain.Size = New System.Drawing.Size(51, 22)
        Me.NumericUpDown_BackupsToRetain.TabIndex = 39
        Me.NumericUpDown_BackupsToRetain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDown_BackupsToRetain, "Number of backups to retain")
        Me.NumericUpDown_BackupsToRetain.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(194, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 16)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "@"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label18.Location = New System.Drawing.Point(269, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 19)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "%"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TextBox_FractionalReserveSizeGB)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.TextBox_LUNSizeGB)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.TextBox_ChangesSizeGB)
        Me.GroupBox5.Controls.Add(Me.TextBox_EffectiveSizeGB)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(306, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(139, 222)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        '
        'TextBox_FractionalReserveSizeGB
        '
        Me.TextBox_FractionalReserveSizeGB.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_FractionalReserveSizeGB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_FractionalReserveSizeGB.Location = New System.Drawing.Point(33, 130)
        Me.TextBox_FractionalReserveSizeGB.Name = "TextBox_FractionalReserveSizeGB"
        Me.TextBox_FractionalReserveSizeGB.ReadOnly = True
        Me.TextBox_FractionalReserveSizeGB.Size = New System.Drawing.Size(98, 22)
        Me.TextBox_FractionalReserveSizeGB.TabIndex = 35
        Me.TextBox_FractionalReserveSizeGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox_FractionalReserveSizeGB, resources.GetString("TextBox_FractionalReserveSizeGB.ToolTip"))
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(7, 134)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 19)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "="
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(7, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 19)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_LUNSizeGB
        '
        Me.TextBox_LUNSizeGB.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_LUNSizeGB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_LUNSizeGB.Location = New System.Drawing.Point(33, 14)
        Me.TextBox_LUNSizeGB.Name = "TextBox_LUNSizeGB"
        Me.TextBox_LUNSizeGB.ReadOnly = True
        Me.TextBox_LUNSizeGB.Size = New System.Drawing.Size(98, 22)
        Me.TextBox_LUNSizeGB.TabIndex = 36
        Me.TextBox_LUNSizeGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox_LUNSizeGB, resources.GetString("TextBox_LUNSizeGB.ToolTip"))
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(7, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 19)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "="
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_ChangesSizeGB
        '
        Me.TextBox_ChangesSizeGB.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_ChangesSizeGB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_ChangesSizeGB.Location = New System.Drawing.Point(33, 60)
        Me.TextBox_ChangesSizeGB.Name = "TextBox_ChangesSizeGB"
        Me.TextBox_ChangesSizeGB.ReadOnly = True
        Me.TextBox_ChangesSizeGB.Size = New System.Drawing.Size(98, 22)
        Me.TextBox_ChangesSizeGB.TabIndex = 34
        Me.TextBox_ChangesSizeGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox_ChangesSizeGB, "Space Required for Snapshots (in GiB)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This is calculated as a percentage of the provision" & _
                "ed size " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the LUN, OR as a factor of how many snapshots are required" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "multiplied by a certain change rate.")
        '
        'TextBox_EffectiveSizeGB
        '
        Me.TextBox_EffectiveSizeGB.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_EffectiveSizeGB.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_EffectiveSizeGB.Location = New System.Drawing.Point(10, 176)
        Me.TextBox_EffectiveSizeGB.Name = "TextBox_EffectiveSizeGB"
        Me.TextBox_EffectiveSizeGB.ReadOnly = True
        Me.TextBox_EffectiveSizeGB.Size = New System.Drawing.Size(83, 22)
        Me.TextBox_EffectiveSizeGB.TabIndex = 17
        Me.TextBox_EffectiveSizeGB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.TextBox_EffectiveSizeGB, resources.GetString("TextBox_EffectiveSizeGB.ToolTip"))
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(99, 179)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "GiB"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(12, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 16)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "______________"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(198, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 16)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "%"
        '
        'TextBox_FractionalReservePct
        '
        Me.TextBox_FractionalReservePct.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_FractionalReservePct.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_FractionalReservePct.Location = New System.Drawing.Point(145, 141)
        Me.TextBox_FractionalReservePct.Name = "TextBox_FractionalReservePct"
        Me.TextBox_FractionalReservePct.ReadOnly = True
        Me.TextBox_FractionalReservePct.Size = New System.Drawing.Size(51, 22)
        Me.TextBox_FractionalReservePct.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.TextBox_FractionalReservePct, "Inherited from Volume Fractional Reserve Setting")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(7, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 16)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Fractional Reserve"
        Me.ToolTip1.SetToolTip(Me.Label12, "Inherited from Volume Fractional Reserve Setting")
        '
        'ComboBox_LUNUnit
        '
        Me.ComboBox_LUNUnit.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_LUNUnit.FormattingEnabled = True
        Me.ComboBox_LUNUnit.Items.AddRange(New Object() {"MiB", "GiB", "TiB"})
        Me.ComboBox_LUNUnit.Location = New System.Drawing.Point(223, 22)
        Me.ComboBox_LUNUnit.Name = "ComboBox_LUNUnit"
        Me.ComboBox_LUNUnit.Size = New System.Drawing.Size(52, 24)
        Me.ComboBox_LUNUnit.TabIndex = 9
        Me.ComboBox_LUNUnit.Text = "GiB"
        '
        'NumericUpDown_LUNSize
        '
        Me.NumericUpDown_LUNSize.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.NumericUpDown_LUNSize.Location = New System.Drawing.Point(110, 23)
        Me.NumericUpDown_LUNSize.Maximum = New Decimal(New Integer() {16384, 0, 0, 0})
        Me.NumericUpDown_LUNSize.Name = "NumericUpDown_LUNSize"
        Me.NumericUpDown_LUNSize.Size = New System.Drawing.Size(106, 22)
        Me.NumericUpDown_LUNSize.TabIndex = 7
        Me.NumericUpDown_LUNSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label8.Location = New System.Drawing.Point(7, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "LUN Size"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label9.Location = New System.Drawing.Point(174, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 16)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Effective Size"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(7, 149)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 16)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "LUN ID"
        '
        'GroupBox_StoragePolicyManagement
        '
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.TextBox_LUNID)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label20)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label19)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.NumericUpDown_AllocatedPct)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.TextBox_ResourceGroup)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label15)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_MappedTo)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_MappedTo)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.TextBox_Comment)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label17)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_Comment)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.Label_AutoGrowIncrement)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ComboBox_LUNType)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.CheckBox_LUNReservation)
        Me.GroupBox_StoragePolicyManagement.Controls.Add(Me.ListBox_MappedTo)
        Me.GroupBox_StoragePolicyManagement.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_StoragePolicyManagement.Location = New System.Drawing.Point(468, 148)
        Me.GroupBox_StoragePolicyManagement.Name = "GroupBox_StoragePolicyManagement"
        Me.GroupBox_StoragePolicyManagement.Size = New System.Drawing.Size(327, 311)
        Me.GroupBox_StoragePolicyManagement.TabIndex = 13
        Me.GroupBox_StoragePolicyManagement.TabStop = False
        Me.GroupBox_StoragePolicyManagement.Text = "Options"
        '
        'TextBox_LUNID
        '
        Me.TextBox_LUNID.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_LUNID.Location = New System.Drawing.Point(152, 145)
        Me.TextBox_LUNID.Name = "TextBox_LUNID"
        Me.TextBox_LUNID.Size = New System.Drawing.Size(40, 22)
        Me.TextBox_LUNID.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label20.Location = New System.Drawing.Point(7, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(203, 16)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Allocated % of Provisioned Space"
        Me.ToolTip1.SetToolTip(Me.Label20, resources.GetString("Label20.ToolTip"))
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label19.Location = New System.Drawing.Point(299, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "%"
        '
        'NumericUpDown_AllocatedPct
        '
        Me.NumericUpDown_AllocatedPct.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.NumericUpDown_AllocatedPct.Location = New System.Drawing.Point(244, 36)
        Me.NumericUpDown_AllocatedPct.Name = "NumericUpDown_AllocatedPct"
        Me.NumericUpDown_AllocatedPct.Size = New System.Drawing.Size(54, 22)
        Me.NumericUpDown_AllocatedPct.TabIndex = 43
        Me.NumericUpDown_AllocatedPct.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.NumericUpDown_AllocatedPct, "Percentage of change per backup")
        Me.NumericUpDown_AllocatedPct.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'TextBox_ResourceGroup
        '
        Me.TextBox_ResourceGroup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_ResourceGroup.Location = New System.Drawing.Point(152, 92)
        Me.TextBox_ResourceGroup.Name = "TextBox_ResourceGroup"
        Me.TextBox_ResourceGroup.Size = New System.Drawing.Size(167, 22)
        Me.TextBox_ResourceGroup.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.TextBox_ResourceGroup, "Resource Group (Only available for MSCS LUNs)")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(7, 95)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Resource Group"
        Me.ToolTip1.SetToolTip(Me.Label15, "Resource Group to assign this LUN to." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only available to shared type SnapDrive LUNs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'ComboBox_MappedTo
        '
        Me.ComboBox_MappedTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MappedTo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_MappedTo.FormattingEnabled = True
        Me.ComboBox_MappedTo.Location = New System.Drawing.Point(152, 172)
        Me.ComboBox_MappedTo.Name = "ComboBox_MappedTo"
        Me.ComboBox_MappedTo.Size = New System.Drawing.Size(167, 24)
        Me.ComboBox_MappedTo.TabIndex = 34
        '
        'Label_MappedTo
        '
        Me.Label_MappedTo.AutoSize = True
        Me.Label_MappedTo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label_MappedTo.Location = New System.Drawing.Point(7, 175)
        Me.Label_MappedTo.Name = "Label_MappedTo"
        Me.Label_MappedTo.Size = New System.Drawing.Size(69, 16)
        Me.Label_MappedTo.TabIndex = 33
        Me.Label_MappedTo.Text = "Mapped to"
        '
        'TextBox_Comment
        '
        Me.TextBox_Comment.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_Comment.Location = New System.Drawing.Point(152, 117)
        Me.TextBox_Comment.Name = "TextBox_Comment"
        Me.TextBox_Comment.Size = New System.Drawing.Size(167, 22)
        Me.TextBox_Comment.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.TextBox_Comment, "LUN Comments")
        '
        'Label_Comment
        '
        Me.Label_Comment.AutoSize = True
        Me.Label_Comment.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label_Comment.Location = New System.Drawing.Point(7, 121)
        Me.Label_Comment.Name = "Label_Comment"
        Me.Label_Comment.Size = New System.Drawing.Size(64, 16)
        Me.Label_Comment.TabIndex = 31
        Me.Label_Comment.Text = "Comment"
        '
        'Label_AutoGrowIncrement
        '
        Me.Label_AutoGrowIncrement.AutoSize = True
        Me.Label_AutoGrowIncrement.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label_AutoGrowIncrement.Location = New System.Drawing.Point(7, 67)
        Me.Label_AutoGrowIncrement.Name = "Label_AutoGrowIncrement"
        Me.Label_AutoGrowIncrement.Size = New System.Drawing.Size(64, 16)
        Me.Label_AutoGrowIncrement.TabIndex = 26
        Me.Label_AutoGrowIncrement.Text = "LUN Type"
        '
        'ComboBox_LUNType
        '
        Me.ComboBox_LUNType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_LUNType.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_LUNType.FormattingEnabled = True
        Me.ComboBox_LUNType.Items.AddRange(New Object() {"default", "linux", "windows", "solaris", "hpux", "aix", "vmware", "netware", "image", "windows_gpt", "windows_2008", "solaris_efi"})
        Me.ComboBox_LUNType.Location = New System.Drawing.Point(152, 64)
        Me.ComboBox_LUNType.Name = "ComboBox_LUNType"
        Me.ComboBox_LUNType.Size = New System.Drawing.Size(167, 24)
        Me.ComboBox_LUNType.TabIndex = 27
        '
        'CheckBox_LUNReservation
        '
        Me.CheckBox_LUNReservation.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox_LUNReservation.Checked = True
        Me.CheckBox_LUNReservation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_LUNReservation.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CheckBox_LUNReservation.Location = New System.Drawing.Point(7, 17)
        Me.CheckBox_LUNReservation.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBox_LUNReservation.Name = "CheckBox_LUNReservation"
        Me.CheckBox_LUNReservation.Size = New System.Drawing.Size(166, 25)
        Me.CheckBox_LUNReservation.TabIndex = 2
        Me.CheckBox_LUNReservation.Text = "LUN Reservation"
        Me.CheckBox_LUNReservation.UseVisualStyleBackColor = True
        '
        'ListBox_MappedTo
        '
        Me.ListBox_MappedTo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ListBox_MappedTo.FormattingEnabled = True
        Me.ListBox_MappedTo.HorizontalScrollbar = True
        Me.ListBox_MappedTo.ItemHeight = 16
        Me.ListBox_MappedTo.Location = New System.Drawing.Point(152, 172)
        Me.ListBox_MappedTo.Name = "ListBox_MappedTo"
        Me.ListBox_MappedTo.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox_MappedTo.Size = New System.Drawing.Size(167, 100)
        Me.ListBox_MappedTo.TabIndex = 46
        Me.ListBox_MappedTo.Visible = False
        '
        'GroupBox_FlexvolOptions
        '
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SDU)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SDW_Cluster)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_SDW)
        Me.GroupBox_FlexvolOptions.Controls.Add(Me.RadioButton_iGroup)
        Me.GroupBox_FlexvolOptions.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_FlexvolOptions.Location = New System.Drawing.Point(468, 3)
        Me.GroupBox_FlexvolOptions.Name = "GroupBox_FlexvolOptions"
        Me.GroupBox_FlexvolOptions.Size = New System.Drawing.Size(327, 133)
        Me.GroupBox_FlexvolOptions.TabIndex = 15
        Me.GroupBox_FlexvolOptions.TabStop = False
        Me.GroupBox_FlexvolOptions.Text = "Presets"
        '
        'RadioButton_SDU
        '
        Me.RadioButton_SDU.AutoSize = True
        Me.RadioButton_SDU.Enabled = False
        Me.RadioButton_SDU.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_SDU.Location = New System.Drawing.Point(7, 85)
        Me.RadioButton_SDU.Name = "RadioButton_SDU"
        Me.RadioButton_SDU.Size = New System.Drawing.Size(132, 20)
        Me.RadioButton_SDU.TabIndex = 4
        Me.RadioButton_SDU.TabStop = True
        Me.RadioButton_SDU.Text = "SnapDrive for Unix"
        Me.RadioButton_SDU.UseVisualStyleBackColor = True
        '
        'RadioButton_SDW_Cluster
        '
        Me.RadioButton_SDW_Cluster.AutoSize = True
        Me.RadioButton_SDW_Cluster.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_SDW_Cluster.Location = New System.Drawing.Point(7, 62)
        Me.RadioButton_SDW_Cluster.Name = "RadioButton_SDW_Cluster"
        Me.RadioButton_SDW_Cluster.Size = New System.Drawing.Size(209, 20)
        Me.RadioButton_SDW_Cluster.TabIndex = 3
        Me.RadioButton_SDW_Cluster.TabStop = True
        Me.RadioButton_SDW_Cluster.Text = "SnapDrive for Windows (MSCS)"
        Me.RadioButton_SDW_Cluster.UseVisualStyleBackColor = True
        '
        'RadioButton_SDW
        '
        Me.RadioButton_SDW.AutoSize = True
        Me.RadioButton_SDW.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_SDW.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_SDW.Name = "RadioButton_SDW"
        Me.RadioButton_SDW.Size = New System.Drawing.Size(159, 20)
        Me.RadioButton_SDW.TabIndex = 2
        Me.RadioButton_SDW.TabStop = True
        Me.RadioButton_SDW.Text = "SnapDrive for Windows"
        Me.RadioButton_SDW.UseVisualStyleBackColor = True
        '
        'RadioButton_iGroup
        '
        Me.RadioButton_iGroup.AutoSize = True
        Me.RadioButton_iGroup.Checked = True
        Me.RadioButton_iGroup.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RadioButton_iGroup.Location = New System.Drawing.Point(7, 17)
        Me.RadioButton_iGroup.Name = "RadioButton_iGroup"
        Me.RadioButton_iGroup.Size = New System.Drawing.Size(150, 20)
        Me.RadioButton_iGroup.TabIndex = 1
        Me.RadioButton_iGroup.TabStop = True
        Me.RadioButton_iGroup.Text = "iGroup Mapped LUNs"
        Me.RadioButton_iGroup.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button_Save.Location = New System.Drawing.Point(691, 508)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 16
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button_Clear.Location = New System.Drawing.Point(596, 508)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(87, 29)
        Me.Button_Clear.TabIndex = 17
        Me.Button_Clear.Text = "Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox_MountPoint)
        Me.GroupBox3.Controls.Add(Me.Label_MountPoint)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 396)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(455, 63)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Mount"
        '
        'TextBox_MountPoint
        '
        Me.TextBox_MountPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox_MountPoint.Location = New System.Drawing.Point(145, 23)
        Me.TextBox_MountPoint.Name = "TextBox_MountPoint"
        Me.TextBox_MountPoint.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_MountPoint.TabIndex = 32
        '
        'Label_MountPoint
        '
        Me.Label_MountPoint.AutoSize = True
        Me.Label_MountPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_MountPoint.Location = New System.Drawing.Point(7, 27)
        Me.Label_MountPoint.Name = "Label_MountPoint"
        Me.Label_MountPoint.Size = New System.Drawing.Size(64, 13)
        Me.Label_MountPoint.TabIndex = 31
        Me.Label_MountPoint.Text = "Mount Point"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label_Status
        '
        Me.Label_Status.AutoEllipsis = True
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(6, 472)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(544, 23)
        Me.Label_Status.TabIndex = 42
        Me.Label_Status.Text = "Status:"
        '
        'UserControl_LUNs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button_Clear)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.GroupBox_FlexvolOptions)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox_StoragePolicyManagement)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_LUNs"
        Me.Size = New System.Drawing.Size(1002, 555)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown_SpaceForChanges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_ChangePerBackup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_BackupsToRetain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NumericUpDown_LUNSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_StoragePolicyManagement.ResumeLayout(False)
        Me.GroupBox_StoragePolicyManagement.PerformLayout()
        CType(Me.NumericUpDown_AllocatedPct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_FlexvolOptions.ResumeLayout(False)
        Me.GroupBox_FlexvolOptions.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_LUNName As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Controller As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Qtree As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Volume As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_SpaceForChanges As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_LUNUnit As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown_LUNSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_EffectiveSizeGB As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_StoragePolicyManagement As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Comment As System.Windows.Forms.Label
    Friend WithEvents Label_AutoGrowIncrement As System.Windows.Forms.Label
    Friend WithEvents ComboBox_LUNType As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_LUNReservation As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_FlexvolOptions As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_SDU As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SDW_Cluster As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SDW As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_iGroup As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_Comment As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_LUNSizeGB As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox_FractionalReserveSizeGB As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ChangesSizeGB As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_FractionalReservePct As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Label_MappedTo As System.Windows.Forms.Label
    Friend WithEvents ComboBox_MappedTo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_MountPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label_MountPoint As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents TextBox_ResourceGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Total As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ChangePerBackup As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_BackupsToRetain As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton_PerBackup As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_AllocatedPct As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox_MappedTo As System.Windows.Forms.ListBox
    Friend WithEvents TextBox_LUNID As System.Windows.Forms.TextBox

End Class
