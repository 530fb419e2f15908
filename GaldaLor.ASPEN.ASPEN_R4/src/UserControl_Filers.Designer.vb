Partial Class UserControl_Filers
    Inherits GaldaLor.ASPEN.ASPEN_R4.SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox_FC0h = New System.Windows.Forms.GroupBox
        Me.RadioButton_0h_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0h_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0g = New System.Windows.Forms.GroupBox
        Me.RadioButton_0g_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0g_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0f = New System.Windows.Forms.GroupBox
        Me.RadioButton_0f_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0f_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0e = New System.Windows.Forms.GroupBox
        Me.RadioButton_0e_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0e_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0d = New System.Windows.Forms.GroupBox
        Me.RadioButton_0d_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0d_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0c = New System.Windows.Forms.GroupBox
        Me.RadioButton_0c_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0c_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0b = New System.Windows.Forms.GroupBox
        Me.RadioButton_0b_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0b_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox_FC0a = New System.Windows.Forms.GroupBox
        Me.RadioButton_0a_Init = New System.Windows.Forms.RadioButton
        Me.RadioButton_0a_Target = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox_StrechMC = New System.Windows.Forms.CheckBox
        Me.ComboBox_OntapVersion = New System.Windows.Forms.ComboBox
        Me.Label_FMCSwitchLabel = New System.Windows.Forms.Label
        Me.Label_FMCSwitchType = New System.Windows.Forms.Label
        Me.CheckBox_FabricMC = New System.Windows.Forms.CheckBox
        Me.NumericUpDown_FAS2000_Disk = New System.Windows.Forms.NumericUpDown
        Me.ComboBox_FAS2000_Disk = New System.Windows.Forms.ComboBox
        Me.Label_FAS2000_Disk = New System.Windows.Forms.Label
        Me.CheckBox_RLM = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combo_Model = New System.Windows.Forms.ComboBox
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DM1 = New GaldaLor.Synergy.Data.DM
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label_Partner = New System.Windows.Forms.Label
        Me.TextBox_Hostname = New System.Windows.Forms.TextBox
        Me.TextBox_PartnerHostname = New System.Windows.Forms.TextBox
        Me.CheckBox_Clustered = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CheckBox_SoftwareDiskOwnership = New System.Windows.Forms.CheckBox
        Me.ComboBox_CFMode = New System.Windows.Forms.ComboBox
        Me.Label_CFMode = New System.Windows.Forms.Label
        Me.TextBox_ONTAPVersion = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.NumericUpDown_PartnerSlot = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_PartnerCabinet = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_PrimarySlot = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_PrimaryCabinet = New System.Windows.Forms.NumericUpDown
        Me.Label_Elevation = New System.Windows.Forms.Label
        Me.Label_cabinet = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button_ClearPCI16 = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.ComboBox_PCI16 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI15 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.ComboBox_PCI15 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI14 = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboBox_PCI14 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI13 = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboBox_PCI13 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI12 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboBox_PCI12 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI11 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboBox_PCI11 = New System.Windows.Forms.ComboBox
        Me.Button_ClearPCI10 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBox_PCI10 = New System.Windows.Forms.ComboBox
        Me.Label_PCINote = New System.Windows.Forms.Label
        Me.Button_ClearPCI9 = New System.Windows.Forms.Button
        Me.Button_ClearPCI8 = New System.Windows.Forms.Button
        Me.Button_ClearPCI7 = New System.Windows.Forms.Button
        Me.Button_ClearPCI6 = New System.Windows.Forms.Button
        Me.Button_ClearPCI5 = New System.Windows.Forms.Button
        Me.Button_ClearPCI4 = New System.Windows.Forms.Button
        Me.Button_ClearPCI3 = New System.Windows.Forms.Button
        Me.Button_ClearPCI2 = New System.Windows.Forms.Button
        Me.Button_ClearPCI1 = New System.Windows.Forms.Button
        Me.ComboBox_PCI1 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_PCI2 = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox_PCI9 = New System.Windows.Forms.ComboBox
        Me.ComboBox_PCI3 = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox_PCI8 = New System.Windows.Forms.ComboBox
        Me.ComboBox_PCI4 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox_PCI7 = New System.Windows.Forms.ComboBox
        Me.ComboBox_PCI5 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox_PCI6 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CheckBox_NFS = New System.Windows.Forms.CheckBox
        Me.CheckBox_CIFS = New System.Windows.Forms.CheckBox
        Me.CheckBox_FCP = New System.Windows.Forms.CheckBox
        Me.CheckBox_iSCSI = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapMirror = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapRestore = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapVaultPrimary = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapVaultSecodary = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapLockEnterprise = New System.Windows.Forms.CheckBox
        Me.CheckBox_SnapLockCompliance = New System.Windows.Forms.CheckBox
        Me.CheckBox_SyncMirror = New System.Windows.Forms.CheckBox
        Me.CheckBox_Multistore = New System.Windows.Forms.CheckBox
        Me.Button_ClearController = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_SerialNumbers = New System.Windows.Forms.GroupBox
        Me.TextBox_PrimarySerial = New System.Windows.Forms.TextBox
        Me.TextBox_PartnerSerial = New System.Windows.Forms.TextBox
        Me.Label_PrimaryHostname = New System.Windows.Forms.Label
        Me.Label_PartnerHostname = New System.Windows.Forms.Label
        Me.GroupBox_Cabinets = New System.Windows.Forms.GroupBox
        Me.GroupBox_switch = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.NumericUpDown_FMCSwitch24_Slot = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_FMCSwitch24_Cabinet = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_FMCSwitch13_Slot = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDown_FMCSwitch13_Cabinet = New System.Windows.Forms.NumericUpDown
        Me.TextBox_FMCSwitch13_Cabinet = New System.Windows.Forms.TextBox
        Me.TextBox_FMCSwitch24_Cabinet = New System.Windows.Forms.TextBox
        Me.RadioButton_GaldaLorCabinet = New System.Windows.Forms.RadioButton
        Me.RadioButton_OtherCabinet = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox_PrimaryCabinet = New System.Windows.Forms.TextBox
        Me.TextBox_PartnerCabinet = New System.Windows.Forms.TextBox
        Me.ErrorProvider2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox_FC0h.SuspendLayout()
        Me.GroupBox_FC0g.SuspendLayout()
        Me.GroupBox_FC0f.SuspendLayout()
        Me.GroupBox_FC0e.SuspendLayout()
        Me.GroupBox_FC0d.SuspendLayout()
        Me.GroupBox_FC0c.SuspendLayout()
        Me.GroupBox_FC0b.SuspendLayout()
        Me.GroupBox_FC0a.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown_FAS2000_Disk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PartnerSlot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PartnerCabinet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PrimarySlot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_PrimaryCabinet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_SerialNumbers.SuspendLayout()
        Me.GroupBox_Cabinets.SuspendLayout()
        Me.GroupBox_switch.SuspendLayout()
        CType(Me.NumericUpDown_FMCSwitch24_Slot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_FMCSwitch24_Cabinet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_FMCSwitch13_Slot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_FMCSwitch13_Cabinet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0h)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0g)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0f)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0e)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0d)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0c)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0b)
        Me.GroupBox4.Controls.Add(Me.GroupBox_FC0a)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 278)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(766, 92)
        Me.GroupBox4.TabIndex = 74
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Onboard FC Ports"
        '
        'GroupBox_FC0h
        '
        Me.GroupBox_FC0h.Controls.Add(Me.RadioButton_0h_Init)
        Me.GroupBox_FC0h.Controls.Add(Me.RadioButton_0h_Target)
        Me.GroupBox_FC0h.Location = New System.Drawing.Point(665, 17)
        Me.GroupBox_FC0h.Name = "GroupBox_FC0h"
        Me.GroupBox_FC0h.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0h.TabIndex = 3
        Me.GroupBox_FC0h.TabStop = False
        Me.GroupBox_FC0h.Text = "0h"
        '
        'RadioButton_0h_Init
        '
        Me.RadioButton_0h_Init.AutoSize = True
        Me.RadioButton_0h_Init.Checked = True
        Me.RadioButton_0h_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0h_Init.Name = "RadioButton_0h_Init"
        Me.RadioButton_0h_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0h_Init.TabIndex = 0
        Me.RadioButton_0h_Init.TabStop = True
        Me.RadioButton_0h_Init.Text = "Initiator"
        Me.RadioButton_0h_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0h_Target
        '
        Me.RadioButton_0h_Target.AutoSize = True
        Me.RadioButton_0h_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0h_Target.Name = "RadioButton_0h_Target"
        Me.RadioButton_0h_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0h_Target.TabIndex = 1
        Me.RadioButton_0h_Target.Text = "Target"
        Me.RadioButton_0h_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0g
        '
        Me.GroupBox_FC0g.Controls.Add(Me.RadioButton_0g_Init)
        Me.GroupBox_FC0g.Controls.Add(Me.RadioButton_0g_Target)
        Me.GroupBox_FC0g.Location = New System.Drawing.Point(579, 17)
        Me.GroupBox_FC0g.Name = "GroupBox_FC0g"
        Me.GroupBox_FC0g.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0g.TabIndex = 3
        Me.GroupBox_FC0g.TabStop = False
        Me.GroupBox_FC0g.Text = "0g"
        '
        'RadioButton_0g_Init
        '
        Me.RadioButton_0g_Init.AutoSize = True
        Me.RadioButton_0g_Init.Checked = True
        Me.RadioButton_0g_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0g_Init.Name = "RadioButton_0g_Init"
        Me.RadioButton_0g_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0g_Init.TabIndex = 0
        Me.RadioButton_0g_Init.TabStop = True
        Me.RadioButton_0g_Init.Text = "Initiator"
        Me.RadioButton_0g_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0g_Target
        '
        Me.RadioButton_0g_Target.AutoSize = True
        Me.RadioButton_0g_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0g_Target.Name = "RadioButton_0g_Target"
        Me.RadioButton_0g_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0g_Target.TabIndex = 1
        Me.RadioButton_0g_Target.Text = "Target"
        Me.RadioButton_0g_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0f
        '
        Me.GroupBox_FC0f.Controls.Add(Me.RadioButton_0f_Init)
        Me.GroupBox_FC0f.Controls.Add(Me.RadioButton_0f_Target)
        Me.GroupBox_FC0f.Location = New System.Drawing.Point(492, 17)
        Me.GroupBox_FC0f.Name = "GroupBox_FC0f"
        Me.GroupBox_FC0f.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0f.TabIndex = 3
        Me.GroupBox_FC0f.TabStop = False
        Me.GroupBox_FC0f.Text = "0f"
        '
        'RadioButton_0f_Init
        '
        Me.RadioButton_0f_Init.AutoSize = True
        Me.RadioButton_0f_Init.Checked = True
        Me.RadioButton_0f_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0f_Init.Name = "RadioButton_0f_Init"
        Me.RadioButton_0f_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0f_Init.TabIndex = 0
        Me.RadioButton_0f_Init.TabStop = True
        Me.RadioButton_0f_Init.Text = "Initiator"
        Me.RadioButton_0f_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0f_Target
        '
        Me.RadioButton_0f_Target.AutoSize = True
        Me.RadioButton_0f_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0f_Target.Name = "RadioButton_0f_Target"
        Me.RadioButton_0f_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0f_Target.TabIndex = 1
        Me.RadioButton_0f_Target.Text = "Target"
        Me.RadioButton_0f_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0e
        '
        Me.GroupBox_FC0e.Controls.Add(Me.RadioButton_0e_Init)
        Me.GroupBox_FC0e.Controls.Add(Me.RadioButton_0e_Target)
        Me.GroupBox_FC0e.Location = New System.Drawing.Point(406, 17)
        Me.GroupBox_FC0e.Name = "GroupBox_FC0e"
        Me.GroupBox_FC0e.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0e.TabIndex = 3
        Me.GroupBox_FC0e.TabStop = False
        Me.GroupBox_FC0e.Text = "0e"
        '
        'RadioButton_0e_Init
        '
        Me.RadioButton_0e_Init.AutoSize = True
        Me.RadioButton_0e_Init.Checked = True
        Me.RadioButton_0e_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0e_Init.Name = "RadioButton_0e_Init"
        Me.RadioButton_0e_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0e_Init.TabIndex = 0
        Me.RadioButton_0e_Init.TabStop = True
        Me.RadioButton_0e_Init.Text = "Initiator"
        Me.RadioButton_0e_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0e_Target
        '
        Me.RadioButton_0e_Target.AutoSize = True
        Me.RadioButton_0e_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0e_Target.Name = "RadioButton_0e_Target"
        Me.RadioButton_0e_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0e_Target.TabIndex = 1
        Me.RadioButton_0e_Target.Text = "Target"
        Me.RadioButton_0e_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0d
        '
        Me.GroupBox_FC0d.Controls.Add(Me.RadioButton_0d_Init)
        Me.GroupBox_FC0d.Controls.Add(Me.RadioButton_0d_Target)
        Me.GroupBox_FC0d.Location = New System.Drawing.Point(280, 17)
        Me.GroupBox_FC0d.Name = "GroupBox_FC0d"
        Me.GroupBox_FC0d.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0d.TabIndex = 3
        Me.GroupBox_FC0d.TabStop = False
        Me.GroupBox_FC0d.Text = "0d"
        '
        'RadioButton_0d_Init
        '
        Me.RadioButton_0d_Init.AutoSize = True
        Me.RadioButton_0d_Init.Checked = True
        Me.RadioButton_0d_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0d_Init.Name = "RadioButton_0d_Init"
        Me.RadioButton_0d_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0d_Init.TabIndex = 0
        Me.RadioButton_0d_Init.TabStop = True
        Me.RadioButton_0d_Init.Text = "Initiator"
        Me.RadioButton_0d_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0d_Target
        '
        Me.RadioButton_0d_Target.AutoSize = True
        Me.RadioButton_0d_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0d_Target.Name = "RadioButton_0d_Target"
        Me.RadioButton_0d_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0d_Target.TabIndex = 1
        Me.RadioButton_0d_Target.Text = "Target"
        Me.RadioButton_0d_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0c
        '
        Me.GroupBox_FC0c.Controls.Add(Me.RadioButton_0c_Init)
        Me.GroupBox_FC0c.Controls.Add(Me.RadioButton_0c_Target)
        Me.GroupBox_FC0c.Location = New System.Drawing.Point(194, 17)
        Me.GroupBox_FC0c.Name = "GroupBox_FC0c"
        Me.GroupBox_FC0c.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0c.TabIndex = 3
        Me.GroupBox_FC0c.TabStop = False
        Me.GroupBox_FC0c.Text = "0c"
        '
        'RadioButton_0c_Init
        '
        Me.RadioButton_0c_Init.AutoSize = True
        Me.RadioButton_0c_Init.Checked = True
        Me.RadioButton_0c_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0c_Init.Name = "RadioButton_0c_Init"
        Me.RadioButton_0c_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0c_Init.TabIndex = 0
        Me.RadioButton_0c_Init.TabStop = True
        Me.RadioButton_0c_Init.Text = "Initiator"
        Me.RadioButton_0c_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0c_Target
        '
        Me.RadioButton_0c_Target.AutoSize = True
        Me.RadioButton_0c_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0c_Target.Name = "RadioButton_0c_Target"
        Me.RadioButton_0c_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0c_Target.TabIndex = 1
        Me.RadioButton_0c_Target.Text = "Target"
        Me.RadioButton_0c_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0b
        '
        Me.GroupBox_FC0b.Controls.Add(Me.RadioButton_0b_Init)
        Me.GroupBox_FC0b.Controls.Add(Me.RadioButton_0b_Target)
        Me.GroupBox_FC0b.Location = New System.Drawing.Point(107, 17)
        Me.GroupBox_FC0b.Name = "GroupBox_FC0b"
        Me.GroupBox_FC0b.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0b.TabIndex = 3
        Me.GroupBox_FC0b.TabStop = False
        Me.GroupBox_FC0b.Text = "0b"
        '
        'RadioButton_0b_Init
        '
        Me.RadioButton_0b_Init.AutoSize = True
        Me.RadioButton_0b_Init.Checked = True
        Me.RadioButton_0b_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0b_Init.Name = "RadioButton_0b_Init"
        Me.RadioButton_0b_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0b_Init.TabIndex = 0
        Me.RadioButton_0b_Init.TabStop = True
        Me.RadioButton_0b_Init.Text = "Initiator"
        Me.RadioButton_0b_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0b_Target
        '
        Me.RadioButton_0b_Target.AutoSize = True
        Me.RadioButton_0b_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0b_Target.Name = "RadioButton_0b_Target"
        Me.RadioButton_0b_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0b_Target.TabIndex = 1
        Me.RadioButton_0b_Target.Text = "Target"
        Me.RadioButton_0b_Target.UseVisualStyleBackColor = True
        '
        'GroupBox_FC0a
        '
        Me.GroupBox_FC0a.Controls.Add(Me.RadioButton_0a_Init)
        Me.GroupBox_FC0a.Controls.Add(Me.RadioButton_0a_Target)
        Me.GroupBox_FC0a.Location = New System.Drawing.Point(21, 17)
        Me.GroupBox_FC0a.Name = "GroupBox_FC0a"
        Me.GroupBox_FC0a.Size = New System.Drawing.Size(79, 65)
        Me.GroupBox_FC0a.TabIndex = 2
        Me.GroupBox_FC0a.TabStop = False
        Me.GroupBox_FC0a.Text = "0a"
        '
        'RadioButton_0a_Init
        '
        Me.RadioButton_0a_Init.AutoSize = True
        Me.RadioButton_0a_Init.Checked = True
        Me.RadioButton_0a_Init.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_0a_Init.Name = "RadioButton_0a_Init"
        Me.RadioButton_0a_Init.Size = New System.Drawing.Size(68, 20)
        Me.RadioButton_0a_Init.TabIndex = 0
        Me.RadioButton_0a_Init.TabStop = True
        Me.RadioButton_0a_Init.Text = "Initiator"
        Me.RadioButton_0a_Init.UseVisualStyleBackColor = True
        '
        'RadioButton_0a_Target
        '
        Me.RadioButton_0a_Target.AutoSize = True
        Me.RadioButton_0a_Target.Location = New System.Drawing.Point(7, 39)
        Me.RadioButton_0a_Target.Name = "RadioButton_0a_Target"
        Me.RadioButton_0a_Target.Size = New System.Drawing.Size(61, 20)
        Me.RadioButton_0a_Target.TabIndex = 1
        Me.RadioButton_0a_Target.TabStop = True
        Me.RadioButton_0a_Target.Text = "Target"
        Me.RadioButton_0a_Target.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox_StrechMC)
        Me.GroupBox3.Controls.Add(Me.ComboBox_OntapVersion)
        Me.GroupBox3.Controls.Add(Me.Label_FMCSwitchLabel)
        Me.GroupBox3.Controls.Add(Me.Label_FMCSwitchType)
        Me.GroupBox3.Controls.Add(Me.CheckBox_FabricMC)
        Me.GroupBox3.Controls.Add(Me.NumericUpDown_FAS2000_Disk)
        Me.GroupBox3.Controls.Add(Me.ComboBox_FAS2000_Disk)
        Me.GroupBox3.Controls.Add(Me.Label_FAS2000_Disk)
        Me.GroupBox3.Controls.Add(Me.CheckBox_RLM)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Combo_Model)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label_Partner)
        Me.GroupBox3.Controls.Add(Me.TextBox_Hostname)
        Me.GroupBox3.Controls.Add(Me.TextBox_PartnerHostname)
        Me.GroupBox3.Controls.Add(Me.CheckBox_Clustered)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.CheckBox_SoftwareDiskOwnership)
        Me.GroupBox3.Controls.Add(Me.ComboBox_CFMode)
        Me.GroupBox3.Controls.Add(Me.Label_CFMode)
        Me.GroupBox3.Controls.Add(Me.TextBox_ONTAPVersion)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(443, 268)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "System Details"
        '
        'CheckBox_StrechMC
        '
        Me.CheckBox_StrechMC.AutoSize = True
        Me.CheckBox_StrechMC.Location = New System.Drawing.Point(305, 149)
        Me.CheckBox_StrechMC.Name = "CheckBox_StrechMC"
        Me.CheckBox_StrechMC.Size = New System.Drawing.Size(101, 36)
        Me.CheckBox_StrechMC.TabIndex = 60
        Me.CheckBox_StrechMC.Text = "Stretch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MetroCluster"
        Me.CheckBox_StrechMC.UseVisualStyleBackColor = True
        Me.CheckBox_StrechMC.Visible = False
        '
        'ComboBox_OntapVersion
        '
        Me.ComboBox_OntapVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_OntapVersion.FormattingEnabled = True
        Me.ComboBox_OntapVersion.Location = New System.Drawing.Point(141, 43)
        Me.ComboBox_OntapVersion.Name = "ComboBox_OntapVersion"
        Me.ComboBox_OntapVersion.Size = New System.Drawing.Size(72, 24)
        Me.ComboBox_OntapVersion.TabIndex = 59
        '
        'Label_FMCSwitchLabel
        '
        Me.Label_FMCSwitchLabel.AutoSize = True
        Me.Label_FMCSwitchLabel.Location = New System.Drawing.Point(302, 105)
        Me.Label_FMCSwitchLabel.Name = "Label_FMCSwitchLabel"
        Me.Label_FMCSwitchLabel.Size = New System.Drawing.Size(83, 16)
        Me.Label_FMCSwitchLabel.TabIndex = 58
        Me.Label_FMCSwitchLabel.Text = "FMC Switch:"
        Me.Label_FMCSwitchLabel.Visible = False
        '
        'Label_FMCSwitchType
        '
        Me.Label_FMCSwitchType.AutoSize = True
        Me.Label_FMCSwitchType.BackColor = System.Drawing.SystemColors.Info
        Me.Label_FMCSwitchType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_FMCSwitchType.Location = New System.Drawing.Point(302, 126)
        Me.Label_FMCSwitchType.Name = "Label_FMCSwitchType"
        Me.Label_FMCSwitchType.Padding = New System.Windows.Forms.Padding(2)
        Me.Label_FMCSwitchType.Size = New System.Drawing.Size(122, 22)
        Me.Label_FMCSwitchType.TabIndex = 57
        Me.Label_FMCSwitchType.Text = "Brocade 200E (16)"
        Me.Label_FMCSwitchType.Visible = False
        '
        'CheckBox_FabricMC
        '
        Me.CheckBox_FabricMC.AutoSize = True
        Me.CheckBox_FabricMC.Location = New System.Drawing.Point(305, 68)
        Me.CheckBox_FabricMC.Name = "CheckBox_FabricMC"
        Me.CheckBox_FabricMC.Size = New System.Drawing.Size(101, 36)
        Me.CheckBox_FabricMC.TabIndex = 56
        Me.CheckBox_FabricMC.Text = "Fabric " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "MetroCluster"
        Me.CheckBox_FabricMC.UseVisualStyleBackColor = True
        '
        'NumericUpDown_FAS2000_Disk
        '
        Me.NumericUpDown_FAS2000_Disk.Location = New System.Drawing.Point(305, 214)
        Me.NumericUpDown_FAS2000_Disk.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_FAS2000_Disk.Name = "NumericUpDown_FAS2000_Disk"
        Me.NumericUpDown_FAS2000_Disk.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown_FAS2000_Disk.TabIndex = 55
        Me.NumericUpDown_FAS2000_Disk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_FAS2000_Disk.Value = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown_FAS2000_Disk.Visible = False
        '
        'ComboBox_FAS2000_Disk
        '
        Me.ComboBox_FAS2000_Disk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_FAS2000_Disk.FormattingEnabled = True
        Me.ComboBox_FAS2000_Disk.Location = New System.Drawing.Point(140, 214)
        Me.ComboBox_FAS2000_Disk.Name = "ComboBox_FAS2000_Disk"
        Me.ComboBox_FAS2000_Disk.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox_FAS2000_Disk.TabIndex = 53
        Me.ComboBox_FAS2000_Disk.Visible = False
        '
        'Label_FAS2000_Disk
        '
        Me.Label_FAS2000_Disk.AutoSize = True
        Me.Label_FAS2000_Disk.Location = New System.Drawing.Point(8, 218)
        Me.Label_FAS2000_Disk.Name = "Label_FAS2000_Disk"
        Me.Label_FAS2000_Disk.Size = New System.Drawing.Size(130, 16)
        Me.Label_FAS2000_Disk.TabIndex = 54
        Me.Label_FAS2000_Disk.Text = "FAS2000 Disk Model"
        Me.Label_FAS2000_Disk.Visible = False
        '
        'CheckBox_RLM
        '
        Me.CheckBox_RLM.AutoSize = True
        Me.CheckBox_RLM.Location = New System.Drawing.Point(305, 190)
        Me.CheckBox_RLM.Name = "CheckBox_RLM"
        Me.CheckBox_RLM.Size = New System.Drawing.Size(106, 20)
        Me.CheckBox_RLM.TabIndex = 23
        Me.CheckBox_RLM.Text = "RLM Installed"
        Me.CheckBox_RLM.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Controller Model"
        '
        'Combo_Model
        '
        Me.Combo_Model.DataSource = Me.BindingSource1
        Me.Combo_Model.DisplayMember = "Name"
        Me.Combo_Model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Model.FormattingEnabled = True
        Me.Combo_Model.Location = New System.Drawing.Point(141, 16)
        Me.Combo_Model.Name = "Combo_Model"
        Me.Combo_Model.Size = New System.Drawing.Size(140, 24)
        Me.Combo_Model.TabIndex = 0
        Me.Combo_Model.ValueMember = "PlatformModelId"
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "PlatformModel"
        Me.BindingSource1.DataSource = Me.DM1
        Me.BindingSource1.Filter = "(Name like 'FAS%' Or Name like 'V%') And not Name like 'VTL%' And Name <>'R200' " & _
            "And not Name like '%FMC' And not Name like '%SMC'"
        '
        'DM1
        '
        Me.DM1.DataSetName = "DM"
        Me.DM1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(9, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Primary"
        '
        'Label_Partner
        '
        Me.Label_Partner.AutoSize = True
        Me.Label_Partner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label_Partner.Location = New System.Drawing.Point(8, 116)
        Me.Label_Partner.Name = "Label_Partner"
        Me.Label_Partner.Size = New System.Drawing.Size(55, 16)
        Me.Label_Partner.TabIndex = 3
        Me.Label_Partner.Text = "Partner"
        '
        'TextBox_Hostname
        '
        Me.TextBox_Hostname.Location = New System.Drawing.Point(140, 88)
        Me.TextBox_Hostname.MaxLength = 256
        Me.TextBox_Hostname.Name = "TextBox_Hostname"
        Me.TextBox_Hostname.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_Hostname.TabIndex = 4
        '
        'TextBox_PartnerHostname
        '
        Me.TextBox_PartnerHostname.Location = New System.Drawing.Point(140, 112)
        Me.TextBox_PartnerHostname.MaxLength = 256
        Me.TextBox_PartnerHostname.Name = "TextBox_PartnerHostname"
        Me.TextBox_PartnerHostname.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_PartnerHostname.TabIndex = 5
        '
        'CheckBox_Clustered
        '
        Me.CheckBox_Clustered.AutoSize = True
        Me.CheckBox_Clustered.Checked = True
        Me.CheckBox_Clustered.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Clustered.Location = New System.Drawing.Point(305, 17)
        Me.CheckBox_Clustered.Name = "CheckBox_Clustered"
        Me.CheckBox_Clustered.Size = New System.Drawing.Size(89, 20)
        Me.CheckBox_Clustered.TabIndex = 1
        Me.CheckBox_Clustered.Text = "Clustered?"
        Me.CheckBox_Clustered.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(137, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 16)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Hostname"
        '
        'CheckBox_SoftwareDiskOwnership
        '
        Me.CheckBox_SoftwareDiskOwnership.AutoSize = True
        Me.CheckBox_SoftwareDiskOwnership.Location = New System.Drawing.Point(305, 34)
        Me.CheckBox_SoftwareDiskOwnership.Name = "CheckBox_SoftwareDiskOwnership"
        Me.CheckBox_SoftwareDiskOwnership.Size = New System.Drawing.Size(111, 36)
        Me.CheckBox_SoftwareDiskOwnership.TabIndex = 3
        Me.CheckBox_SoftwareDiskOwnership.Text = "Software Disk " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ownership"
        Me.CheckBox_SoftwareDiskOwnership.UseVisualStyleBackColor = True
        '
        'ComboBox_CFMode
        '
        Me.ComboBox_CFMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CFMode.FormattingEnabled = True
        Me.ComboBox_CFMode.Location = New System.Drawing.Point(140, 152)
        Me.ComboBox_CFMode.Name = "ComboBox_CFMode"
        Me.ComboBox_CFMode.Size = New System.Drawing.Size(140, 24)
        Me.ComboBox_CFMode.TabIndex = 10
        '
        'Label_CFMode
        '
        Me.Label_CFMode.AutoSize = True
        Me.Label_CFMode.Location = New System.Drawing.Point(8, 156)
        Me.Label_CFMode.Name = "Label_CFMode"
        Me.Label_CFMode.Size = New System.Drawing.Size(61, 16)
        Me.Label_CFMode.TabIndex = 45
        Me.Label_CFMode.Text = "CF Mode"
        '
        'TextBox_ONTAPVersion
        '
        Me.TextBox_ONTAPVersion.Location = New System.Drawing.Point(220, 44)
        Me.TextBox_ONTAPVersion.Name = "TextBox_ONTAPVersion"
        Me.TextBox_ONTAPVersion.Size = New System.Drawing.Size(60, 22)
        Me.TextBox_ONTAPVersion.TabIndex = 2
        Me.TextBox_ONTAPVersion.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(9, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(103, 16)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "ONTAP Version"
        '
        'NumericUpDown_PartnerSlot
        '
        Me.NumericUpDown_PartnerSlot.Location = New System.Drawing.Point(217, 83)
        Me.NumericUpDown_PartnerSlot.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumericUpDown_PartnerSlot.Name = "NumericUpDown_PartnerSlot"
        Me.NumericUpDown_PartnerSlot.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDown_PartnerSlot.TabIndex = 9
        Me.NumericUpDown_PartnerSlot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_PartnerCabinet
        '
        Me.NumericUpDown_PartnerCabinet.Location = New System.Drawing.Point(150, 83)
        Me.NumericUpDown_PartnerCabinet.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_PartnerCabinet.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_PartnerCabinet.Name = "NumericUpDown_PartnerCabinet"
        Me.NumericUpDown_PartnerCabinet.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown_PartnerCabinet.TabIndex = 8
        Me.NumericUpDown_PartnerCabinet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_PartnerCabinet.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_PrimarySlot
        '
        Me.NumericUpDown_PrimarySlot.Location = New System.Drawing.Point(217, 59)
        Me.NumericUpDown_PrimarySlot.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumericUpDown_PrimarySlot.Name = "NumericUpDown_PrimarySlot"
        Me.NumericUpDown_PrimarySlot.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDown_PrimarySlot.TabIndex = 7
        Me.NumericUpDown_PrimarySlot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_PrimaryCabinet
        '
        Me.NumericUpDown_PrimaryCabinet.Location = New System.Drawing.Point(150, 59)
        Me.NumericUpDown_PrimaryCabinet.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_PrimaryCabinet.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_PrimaryCabinet.Name = "NumericUpDown_PrimaryCabinet"
        Me.NumericUpDown_PrimaryCabinet.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown_PrimaryCabinet.TabIndex = 6
        Me.NumericUpDown_PrimaryCabinet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_PrimaryCabinet.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_Elevation
        '
        Me.Label_Elevation.AutoSize = True
        Me.Label_Elevation.Location = New System.Drawing.Point(213, 38)
        Me.Label_Elevation.Name = "Label_Elevation"
        Me.Label_Elevation.Size = New System.Drawing.Size(60, 16)
        Me.Label_Elevation.TabIndex = 52
        Me.Label_Elevation.Text = "Elevation"
        '
        'Label_cabinet
        '
        Me.Label_cabinet.AutoSize = True
        Me.Label_cabinet.Location = New System.Drawing.Point(147, 39)
        Me.Label_cabinet.Name = "Label_cabinet"
        Me.Label_cabinet.Size = New System.Drawing.Size(52, 16)
        Me.Label_cabinet.TabIndex = 51
        Me.Label_cabinet.Text = "Cabinet"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI16)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI16)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI15)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI15)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI14)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI14)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI13)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI13)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI12)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI12)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI11)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI11)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI10)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI10)
        Me.GroupBox2.Controls.Add(Me.Label_PCINote)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI9)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI8)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI7)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI6)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI5)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI4)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI3)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI2)
        Me.GroupBox2.Controls.Add(Me.Button_ClearPCI1)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI2)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI9)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI8)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI4)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI7)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI5)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.ComboBox_PCI6)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 377)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1083, 227)
        Me.GroupBox2.TabIndex = 72
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PCI Cards"
        '
        'Button_ClearPCI16
        '
        Me.Button_ClearPCI16.Location = New System.Drawing.Point(969, 181)
        Me.Button_ClearPCI16.Name = "Button_ClearPCI16"
        Me.Button_ClearPCI16.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI16.TabIndex = 106
        Me.Button_ClearPCI16.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI16, "Clear PCI Slot 16")
        Me.Button_ClearPCI16.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(681, 184)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 16)
        Me.Label24.TabIndex = 105
        Me.Label24.Text = "Slot 16 Card"
        '
        'ComboBox_PCI16
        '
        Me.ComboBox_PCI16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI16.FormattingEnabled = True
        Me.ComboBox_PCI16.Location = New System.Drawing.Point(781, 181)
        Me.ComboBox_PCI16.Name = "ComboBox_PCI16"
        Me.ComboBox_PCI16.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI16.TabIndex = 104
        '
        'Button_ClearPCI15
        '
        Me.Button_ClearPCI15.Location = New System.Drawing.Point(969, 148)
        Me.Button_ClearPCI15.Name = "Button_ClearPCI15"
        Me.Button_ClearPCI15.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI15.TabIndex = 103
        Me.Button_ClearPCI15.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI15, "Clear PCI Slot 15")
        Me.Button_ClearPCI15.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(681, 151)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 102
        Me.Label23.Text = "Slot 15 Card"
        '
        'ComboBox_PCI15
        '
        Me.ComboBox_PCI15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI15.FormattingEnabled = True
        Me.ComboBox_PCI15.Location = New System.Drawing.Point(781, 148)
        Me.ComboBox_PCI15.Name = "ComboBox_PCI15"
        Me.ComboBox_PCI15.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI15.TabIndex = 101
        '
        'Button_ClearPCI14
        '
        Me.Button_ClearPCI14.Location = New System.Drawing.Point(969, 113)
        Me.Button_ClearPCI14.Name = "Button_ClearPCI14"
        Me.Button_ClearPCI14.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI14.TabIndex = 100
        Me.Button_ClearPCI14.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI14, "Clear PCI Slot 14")
        Me.Button_ClearPCI14.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(681, 116)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "Slot 14 Card"
        '
        'ComboBox_PCI14
        '
        Me.ComboBox_PCI14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI14.FormattingEnabled = True
        Me.ComboBox_PCI14.Location = New System.Drawing.Point(781, 113)
        Me.ComboBox_PCI14.Name = "ComboBox_PCI14"
        Me.ComboBox_PCI14.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI14.TabIndex = 98
        '
        'Button_ClearPCI13
        '
        Me.Button_ClearPCI13.Location = New System.Drawing.Point(969, 78)
        Me.Button_ClearPCI13.Name = "Button_ClearPCI13"
        Me.Button_ClearPCI13.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI13.TabIndex = 97
        Me.Button_ClearPCI13.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI13, "Clear PCI Slot 13")
        Me.Button_ClearPCI13.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(681, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 96
        Me.Label21.Text = "Slot 13 Card"
        '
        'ComboBox_PCI13
        '
        Me.ComboBox_PCI13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI13.FormattingEnabled = True
        Me.ComboBox_PCI13.Location = New System.Drawing.Point(781, 78)
        Me.ComboBox_PCI13.Name = "ComboBox_PCI13"
        Me.ComboBox_PCI13.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI13.TabIndex = 95
        '
        'Button_ClearPCI12
        '
        Me.Button_ClearPCI12.Location = New System.Drawing.Point(969, 47)
        Me.Button_ClearPCI12.Name = "Button_ClearPCI12"
        Me.Button_ClearPCI12.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI12.TabIndex = 94
        Me.Button_ClearPCI12.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI12, "Clear PCI Slot 12")
        Me.Button_ClearPCI12.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(681, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "Slot 12 Card"
        '
        'ComboBox_PCI12
        '
        Me.ComboBox_PCI12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI12.FormattingEnabled = True
        Me.ComboBox_PCI12.Location = New System.Drawing.Point(781, 47)
        Me.ComboBox_PCI12.Name = "ComboBox_PCI12"
        Me.ComboBox_PCI12.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI12.TabIndex = 92
        '
        'Button_ClearPCI11
        '
        Me.Button_ClearPCI11.Location = New System.Drawing.Point(969, 16)
        Me.Button_ClearPCI11.Name = "Button_ClearPCI11"
        Me.Button_ClearPCI11.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI11.TabIndex = 91
        Me.Button_ClearPCI11.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI11, "Clear PCI Slot 11")
        Me.Button_ClearPCI11.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(681, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 16)
        Me.Label19.TabIndex = 90
        Me.Label19.Text = "Slot 11 Card"
        '
        'ComboBox_PCI11
        '
        Me.ComboBox_PCI11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI11.FormattingEnabled = True
        Me.ComboBox_PCI11.Location = New System.Drawing.Point(781, 16)
        Me.ComboBox_PCI11.Name = "ComboBox_PCI11"
        Me.ComboBox_PCI11.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI11.TabIndex = 89
        '
        'Button_ClearPCI10
        '
        Me.Button_ClearPCI10.Location = New System.Drawing.Point(628, 148)
        Me.Button_ClearPCI10.Name = "Button_ClearPCI10"
        Me.Button_ClearPCI10.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI10.TabIndex = 88
        Me.Button_ClearPCI10.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI10, "Clear PCI Slot 10")
        Me.Button_ClearPCI10.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(340, 151)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 16)
        Me.Label18.TabIndex = 87
        Me.Label18.Text = "Slot 10 Card"
        '
        'ComboBox_PCI10
        '
        Me.ComboBox_PCI10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI10.FormattingEnabled = True
        Me.ComboBox_PCI10.Location = New System.Drawing.Point(440, 148)
        Me.ComboBox_PCI10.Name = "ComboBox_PCI10"
        Me.ComboBox_PCI10.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI10.TabIndex = 86
        '
        'Label_PCINote
        '
        Me.Label_PCINote.AutoSize = True
        Me.Label_PCINote.Location = New System.Drawing.Point(114, 205)
        Me.Label_PCINote.Name = "Label_PCINote"
        Me.Label_PCINote.Size = New System.Drawing.Size(350, 16)
        Me.Label_PCINote.TabIndex = 8
        Me.Label_PCINote.Text = "Note: PCI Cards are the same for both nodes of the cluster."
        '
        'Button_ClearPCI9
        '
        Me.Button_ClearPCI9.Location = New System.Drawing.Point(628, 113)
        Me.Button_ClearPCI9.Name = "Button_ClearPCI9"
        Me.Button_ClearPCI9.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI9.TabIndex = 85
        Me.Button_ClearPCI9.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI9, "Clear PCI Slot 9")
        Me.Button_ClearPCI9.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI8
        '
        Me.Button_ClearPCI8.Location = New System.Drawing.Point(628, 78)
        Me.Button_ClearPCI8.Name = "Button_ClearPCI8"
        Me.Button_ClearPCI8.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI8.TabIndex = 84
        Me.Button_ClearPCI8.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI8, "Clear PCI Slot 8")
        Me.Button_ClearPCI8.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI7
        '
        Me.Button_ClearPCI7.Location = New System.Drawing.Point(628, 47)
        Me.Button_ClearPCI7.Name = "Button_ClearPCI7"
        Me.Button_ClearPCI7.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI7.TabIndex = 83
        Me.Button_ClearPCI7.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI7, "Clear PCI Slot 7")
        Me.Button_ClearPCI7.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI6
        '
        Me.Button_ClearPCI6.Location = New System.Drawing.Point(628, 15)
        Me.Button_ClearPCI6.Name = "Button_ClearPCI6"
        Me.Button_ClearPCI6.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI6.TabIndex = 82
        Me.Button_ClearPCI6.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI6, "Clear PCI Slot 6")
        Me.Button_ClearPCI6.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI5
        '
        Me.Button_ClearPCI5.Location = New System.Drawing.Point(296, 141)
        Me.Button_ClearPCI5.Name = "Button_ClearPCI5"
        Me.Button_ClearPCI5.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI5.TabIndex = 81
        Me.Button_ClearPCI5.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI5, "Clear PCI Slot 5")
        Me.Button_ClearPCI5.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI4
        '
        Me.Button_ClearPCI4.Location = New System.Drawing.Point(296, 109)
        Me.Button_ClearPCI4.Name = "Button_ClearPCI4"
        Me.Button_ClearPCI4.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI4.TabIndex = 80
        Me.Button_ClearPCI4.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI4, "Clear PCI Slot 4")
        Me.Button_ClearPCI4.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI3
        '
        Me.Button_ClearPCI3.Location = New System.Drawing.Point(296, 78)
        Me.Button_ClearPCI3.Name = "Button_ClearPCI3"
        Me.Button_ClearPCI3.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI3.TabIndex = 79
        Me.Button_ClearPCI3.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI3, "Clear PCI Slot 3")
        Me.Button_ClearPCI3.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI2
        '
        Me.Button_ClearPCI2.Location = New System.Drawing.Point(296, 45)
        Me.Button_ClearPCI2.Name = "Button_ClearPCI2"
        Me.Button_ClearPCI2.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI2.TabIndex = 78
        Me.Button_ClearPCI2.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI2, "Clear PCI Slot 2")
        Me.Button_ClearPCI2.UseVisualStyleBackColor = True
        '
        'Button_ClearPCI1
        '
        Me.Button_ClearPCI1.Location = New System.Drawing.Point(296, 15)
        Me.Button_ClearPCI1.Name = "Button_ClearPCI1"
        Me.Button_ClearPCI1.Size = New System.Drawing.Size(26, 26)
        Me.Button_ClearPCI1.TabIndex = 77
        Me.Button_ClearPCI1.Text = "X"
        Me.ToolTip1.SetToolTip(Me.Button_ClearPCI1, "Clear PCI Slot 1")
        Me.Button_ClearPCI1.UseVisualStyleBackColor = True
        '
        'ComboBox_PCI1
        '
        Me.ComboBox_PCI1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI1.FormattingEnabled = True
        Me.ComboBox_PCI1.Location = New System.Drawing.Point(110, 15)
        Me.ComboBox_PCI1.Name = "ComboBox_PCI1"
        Me.ComboBox_PCI1.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI1.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Slot 1 Card"
        '
        'ComboBox_PCI2
        '
        Me.ComboBox_PCI2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI2.FormattingEnabled = True
        Me.ComboBox_PCI2.Location = New System.Drawing.Point(110, 47)
        Me.ComboBox_PCI2.Name = "ComboBox_PCI2"
        Me.ComboBox_PCI2.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI2.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(340, 116)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 16)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "Slot 9 Card"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Slot 2 Card"
        '
        'ComboBox_PCI9
        '
        Me.ComboBox_PCI9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI9.FormattingEnabled = True
        Me.ComboBox_PCI9.Location = New System.Drawing.Point(440, 113)
        Me.ComboBox_PCI9.Name = "ComboBox_PCI9"
        Me.ComboBox_PCI9.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI9.TabIndex = 35
        '
        'ComboBox_PCI3
        '
        Me.ComboBox_PCI3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI3.FormattingEnabled = True
        Me.ComboBox_PCI3.Location = New System.Drawing.Point(111, 78)
        Me.ComboBox_PCI3.Name = "ComboBox_PCI3"
        Me.ComboBox_PCI3.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI3.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(340, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Slot 8 Card"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 16)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Slot 3 Card"
        '
        'ComboBox_PCI8
        '
        Me.ComboBox_PCI8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI8.FormattingEnabled = True
        Me.ComboBox_PCI8.Location = New System.Drawing.Point(440, 78)
        Me.ComboBox_PCI8.Name = "ComboBox_PCI8"
        Me.ComboBox_PCI8.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI8.TabIndex = 33
        '
        'ComboBox_PCI4
        '
        Me.ComboBox_PCI4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI4.FormattingEnabled = True
        Me.ComboBox_PCI4.Location = New System.Drawing.Point(111, 109)
        Me.ComboBox_PCI4.Name = "ComboBox_PCI4"
        Me.ComboBox_PCI4.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI4.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(340, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 16)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Slot 7 Card"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 16)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Slot 4 Card"
        '
        'ComboBox_PCI7
        '
        Me.ComboBox_PCI7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI7.FormattingEnabled = True
        Me.ComboBox_PCI7.Location = New System.Drawing.Point(440, 47)
        Me.ComboBox_PCI7.Name = "ComboBox_PCI7"
        Me.ComboBox_PCI7.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI7.TabIndex = 31
        '
        'ComboBox_PCI5
        '
        Me.ComboBox_PCI5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI5.FormattingEnabled = True
        Me.ComboBox_PCI5.Location = New System.Drawing.Point(111, 141)
        Me.ComboBox_PCI5.Name = "ComboBox_PCI5"
        Me.ComboBox_PCI5.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI5.TabIndex = 27
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(340, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 16)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Slot 6 Card"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Slot 5 Card"
        '
        'ComboBox_PCI6
        '
        Me.ComboBox_PCI6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PCI6.FormattingEnabled = True
        Me.ComboBox_PCI6.Location = New System.Drawing.Point(440, 15)
        Me.ComboBox_PCI6.Name = "ComboBox_PCI6"
        Me.ComboBox_PCI6.Size = New System.Drawing.Size(180, 24)
        Me.ComboBox_PCI6.TabIndex = 29
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox_NFS)
        Me.GroupBox1.Controls.Add(Me.CheckBox_CIFS)
        Me.GroupBox1.Controls.Add(Me.CheckBox_FCP)
        Me.GroupBox1.Controls.Add(Me.CheckBox_iSCSI)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapMirror)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapRestore)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapVaultPrimary)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapVaultSecodary)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapLockEnterprise)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SnapLockCompliance)
        Me.GroupBox1.Controls.Add(Me.CheckBox_SyncMirror)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Multistore)
        Me.GroupBox1.Location = New System.Drawing.Point(777, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 198)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Licenses"
        '
        'CheckBox_NFS
        '
        Me.CheckBox_NFS.AutoSize = True
        Me.CheckBox_NFS.Location = New System.Drawing.Point(7, 23)
        Me.CheckBox_NFS.Name = "CheckBox_NFS"
        Me.CheckBox_NFS.Size = New System.Drawing.Size(47, 17)
        Me.CheckBox_NFS.TabIndex = 11
        Me.CheckBox_NFS.Text = "NFS"
        Me.CheckBox_NFS.UseVisualStyleBackColor = True
        '
        'CheckBox_CIFS
        '
        Me.CheckBox_CIFS.AutoSize = True
        Me.CheckBox_CIFS.Location = New System.Drawing.Point(7, 51)
        Me.CheckBox_CIFS.Name = "CheckBox_CIFS"
        Me.CheckBox_CIFS.Size = New System.Drawing.Size(49, 17)
        Me.CheckBox_CIFS.TabIndex = 13
        Me.CheckBox_CIFS.Text = "CIFS"
        Me.CheckBox_CIFS.UseVisualStyleBackColor = True
        '
        'CheckBox_FCP
        '
        Me.CheckBox_FCP.AutoSize = True
        Me.CheckBox_FCP.Location = New System.Drawing.Point(156, 23)
        Me.CheckBox_FCP.Name = "CheckBox_FCP"
        Me.CheckBox_FCP.Size = New System.Drawing.Size(46, 17)
        Me.CheckBox_FCP.TabIndex = 12
        Me.CheckBox_FCP.Text = "FCP"
        Me.CheckBox_FCP.UseVisualStyleBackColor = True
        '
        'CheckBox_iSCSI
        '
        Me.CheckBox_iSCSI.AutoSize = True
        Me.CheckBox_iSCSI.Location = New System.Drawing.Point(156, 51)
        Me.CheckBox_iSCSI.Name = "CheckBox_iSCSI"
        Me.CheckBox_iSCSI.Size = New System.Drawing.Size(52, 17)
        Me.CheckBox_iSCSI.TabIndex = 14
        Me.CheckBox_iSCSI.Text = "iSCSI"
        Me.CheckBox_iSCSI.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapMirror
        '
        Me.CheckBox_SnapMirror.AutoSize = True
        Me.CheckBox_SnapMirror.Location = New System.Drawing.Point(7, 80)
        Me.CheckBox_SnapMirror.Name = "CheckBox_SnapMirror"
        Me.CheckBox_SnapMirror.Size = New System.Drawing.Size(77, 17)
        Me.CheckBox_SnapMirror.TabIndex = 15
        Me.CheckBox_SnapMirror.Text = "SnapMirror"
        Me.CheckBox_SnapMirror.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapRestore
        '
        Me.CheckBox_SnapRestore.AutoSize = True
        Me.CheckBox_SnapRestore.Location = New System.Drawing.Point(156, 80)
        Me.CheckBox_SnapRestore.Name = "CheckBox_SnapRestore"
        Me.CheckBox_SnapRestore.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_SnapRestore.TabIndex = 16
        Me.CheckBox_SnapRestore.Text = "SnapRestore"
        Me.CheckBox_SnapRestore.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapVaultPrimary
        '
        Me.CheckBox_SnapVaultPrimary.AutoSize = True
        Me.CheckBox_SnapVaultPrimary.Location = New System.Drawing.Point(7, 109)
        Me.CheckBox_SnapVaultPrimary.Name = "CheckBox_SnapVaultPrimary"
        Me.CheckBox_SnapVaultPrimary.Size = New System.Drawing.Size(112, 17)
        Me.CheckBox_SnapVaultPrimary.TabIndex = 17
        Me.CheckBox_SnapVaultPrimary.Text = "SnapVault Primary"
        Me.CheckBox_SnapVaultPrimary.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapVaultSecodary
        '
        Me.CheckBox_SnapVaultSecodary.AutoSize = True
        Me.CheckBox_SnapVaultSecodary.Location = New System.Drawing.Point(156, 109)
        Me.CheckBox_SnapVaultSecodary.Name = "CheckBox_SnapVaultSecodary"
        Me.CheckBox_SnapVaultSecodary.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_SnapVaultSecodary.TabIndex = 18
        Me.CheckBox_SnapVaultSecodary.Text = "SnapVault Secondary"
        Me.CheckBox_SnapVaultSecodary.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapLockEnterprise
        '
        Me.CheckBox_SnapLockEnterprise.AutoSize = True
        Me.CheckBox_SnapLockEnterprise.Location = New System.Drawing.Point(7, 137)
        Me.CheckBox_SnapLockEnterprise.Name = "CheckBox_SnapLockEnterprise"
        Me.CheckBox_SnapLockEnterprise.Size = New System.Drawing.Size(125, 17)
        Me.CheckBox_SnapLockEnterprise.TabIndex = 19
        Me.CheckBox_SnapLockEnterprise.Text = "SnapLock Enterprise"
        Me.CheckBox_SnapLockEnterprise.UseVisualStyleBackColor = True
        '
        'CheckBox_SnapLockCompliance
        '
        Me.CheckBox_SnapLockCompliance.AutoSize = True
        Me.CheckBox_SnapLockCompliance.Location = New System.Drawing.Point(156, 137)
        Me.CheckBox_SnapLockCompliance.Name = "CheckBox_SnapLockCompliance"
        Me.CheckBox_SnapLockCompliance.Size = New System.Drawing.Size(129, 17)
        Me.CheckBox_SnapLockCompliance.TabIndex = 20
        Me.CheckBox_SnapLockCompliance.Text = "Snaplock Compliance"
        Me.CheckBox_SnapLockCompliance.UseVisualStyleBackColor = True
        '
        'CheckBox_SyncMirror
        '
        Me.CheckBox_SyncMirror.AutoSize = True
        Me.CheckBox_SyncMirror.Location = New System.Drawing.Point(7, 165)
        Me.CheckBox_SyncMirror.Name = "CheckBox_SyncMirror"
        Me.CheckBox_SyncMirror.Size = New System.Drawing.Size(76, 17)
        Me.CheckBox_SyncMirror.TabIndex = 21
        Me.CheckBox_SyncMirror.Text = "SyncMirror"
        Me.CheckBox_SyncMirror.UseVisualStyleBackColor = True
        '
        'CheckBox_Multistore
        '
        Me.CheckBox_Multistore.AutoSize = True
        Me.CheckBox_Multistore.Location = New System.Drawing.Point(156, 165)
        Me.CheckBox_Multistore.Name = "CheckBox_Multistore"
        Me.CheckBox_Multistore.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox_Multistore.TabIndex = 22
        Me.CheckBox_Multistore.Text = "MultiStore"
        Me.CheckBox_Multistore.UseVisualStyleBackColor = True
        '
        'Button_ClearController
        '
        Me.Button_ClearController.Location = New System.Drawing.Point(588, 610)
        Me.Button_ClearController.Name = "Button_ClearController"
        Me.Button_ClearController.Size = New System.Drawing.Size(87, 29)
        Me.Button_ClearController.TabIndex = 75
        Me.Button_ClearController.Text = "Clear"
        Me.Button_ClearController.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(682, 610)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(87, 29)
        Me.Button_Save.TabIndex = 76
        Me.Button_Save.Text = "Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox_SerialNumbers
        '
        Me.GroupBox_SerialNumbers.Controls.Add(Me.TextBox_PrimarySerial)
        Me.GroupBox_SerialNumbers.Controls.Add(Me.TextBox_PartnerSerial)
        Me.GroupBox_SerialNumbers.Controls.Add(Me.Label_PrimaryHostname)
        Me.GroupBox_SerialNumbers.Controls.Add(Me.Label_PartnerHostname)
        Me.GroupBox_SerialNumbers.Location = New System.Drawing.Point(454, 191)
        Me.GroupBox_SerialNumbers.Name = "GroupBox_SerialNumbers"
        Me.GroupBox_SerialNumbers.Size = New System.Drawing.Size(316, 79)
        Me.GroupBox_SerialNumbers.TabIndex = 77
        Me.GroupBox_SerialNumbers.TabStop = False
        Me.GroupBox_SerialNumbers.Text = "Serial Numbers"
        Me.GroupBox_SerialNumbers.Visible = False
        '
        'TextBox_PrimarySerial
        '
        Me.TextBox_PrimarySerial.Location = New System.Drawing.Point(99, 15)
        Me.TextBox_PrimarySerial.Name = "TextBox_PrimarySerial"
        Me.TextBox_PrimarySerial.Size = New System.Drawing.Size(173, 22)
        Me.TextBox_PrimarySerial.TabIndex = 6
        '
        'TextBox_PartnerSerial
        '
        Me.TextBox_PartnerSerial.Location = New System.Drawing.Point(99, 45)
        Me.TextBox_PartnerSerial.Name = "TextBox_PartnerSerial"
        Me.TextBox_PartnerSerial.Size = New System.Drawing.Size(173, 22)
        Me.TextBox_PartnerSerial.TabIndex = 7
        '
        'Label_PrimaryHostname
        '
        Me.Label_PrimaryHostname.AutoSize = True
        Me.Label_PrimaryHostname.Location = New System.Drawing.Point(8, 23)
        Me.Label_PrimaryHostname.Name = "Label_PrimaryHostname"
        Me.Label_PrimaryHostname.Size = New System.Drawing.Size(53, 16)
        Me.Label_PrimaryHostname.TabIndex = 4
        Me.Label_PrimaryHostname.Text = "Primary"
        '
        'Label_PartnerHostname
        '
        Me.Label_PartnerHostname.AutoSize = True
        Me.Label_PartnerHostname.Location = New System.Drawing.Point(7, 53)
        Me.Label_PartnerHostname.Name = "Label_PartnerHostname"
        Me.Label_PartnerHostname.Size = New System.Drawing.Size(50, 16)
        Me.Label_PartnerHostname.TabIndex = 5
        Me.Label_PartnerHostname.Text = "Partner"
        '
        'GroupBox_Cabinets
        '
        Me.GroupBox_Cabinets.Controls.Add(Me.GroupBox_switch)
        Me.GroupBox_Cabinets.Controls.Add(Me.RadioButton_GaldaLorCabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.RadioButton_OtherCabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.Label3)
        Me.GroupBox_Cabinets.Controls.Add(Me.Label13)
        Me.GroupBox_Cabinets.Controls.Add(Me.NumericUpDown_PartnerSlot)
        Me.GroupBox_Cabinets.Controls.Add(Me.Label_cabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.Label_Elevation)
        Me.GroupBox_Cabinets.Controls.Add(Me.NumericUpDown_PrimaryCabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.NumericUpDown_PrimarySlot)
        Me.GroupBox_Cabinets.Controls.Add(Me.NumericUpDown_PartnerCabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.TextBox_PrimaryCabinet)
        Me.GroupBox_Cabinets.Controls.Add(Me.TextBox_PartnerCabinet)
        Me.GroupBox_Cabinets.Location = New System.Drawing.Point(454, 3)
        Me.GroupBox_Cabinets.Name = "GroupBox_Cabinets"
        Me.GroupBox_Cabinets.Size = New System.Drawing.Size(316, 185)
        Me.GroupBox_Cabinets.TabIndex = 72
        Me.GroupBox_Cabinets.TabStop = False
        Me.GroupBox_Cabinets.Text = "Cabinet Information"
        '
        'GroupBox_switch
        '
        Me.GroupBox_switch.Controls.Add(Me.Label17)
        Me.GroupBox_switch.Controls.Add(Me.Label16)
        Me.GroupBox_switch.Controls.Add(Me.NumericUpDown_FMCSwitch24_Slot)
        Me.GroupBox_switch.Controls.Add(Me.NumericUpDown_FMCSwitch24_Cabinet)
        Me.GroupBox_switch.Controls.Add(Me.NumericUpDown_FMCSwitch13_Slot)
        Me.GroupBox_switch.Controls.Add(Me.NumericUpDown_FMCSwitch13_Cabinet)
        Me.GroupBox_switch.Controls.Add(Me.TextBox_FMCSwitch13_Cabinet)
        Me.GroupBox_switch.Controls.Add(Me.TextBox_FMCSwitch24_Cabinet)
        Me.GroupBox_switch.Location = New System.Drawing.Point(7, 106)
        Me.GroupBox_switch.Name = "GroupBox_switch"
        Me.GroupBox_switch.Size = New System.Drawing.Size(286, 70)
        Me.GroupBox_switch.TabIndex = 58
        Me.GroupBox_switch.TabStop = False
        Me.GroupBox_switch.Text = "Switch Location"
        Me.GroupBox_switch.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(1, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 16)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Switch1/3"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(1, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 16)
        Me.Label16.TabIndex = 64
        Me.Label16.Text = "Switch2/4"
        '
        'NumericUpDown_FMCSwitch24_Slot
        '
        Me.NumericUpDown_FMCSwitch24_Slot.Location = New System.Drawing.Point(210, 40)
        Me.NumericUpDown_FMCSwitch24_Slot.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch24_Slot.Name = "NumericUpDown_FMCSwitch24_Slot"
        Me.NumericUpDown_FMCSwitch24_Slot.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDown_FMCSwitch24_Slot.TabIndex = 62
        Me.NumericUpDown_FMCSwitch24_Slot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_FMCSwitch24_Cabinet
        '
        Me.NumericUpDown_FMCSwitch24_Cabinet.Location = New System.Drawing.Point(143, 40)
        Me.NumericUpDown_FMCSwitch24_Cabinet.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch24_Cabinet.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch24_Cabinet.Name = "NumericUpDown_FMCSwitch24_Cabinet"
        Me.NumericUpDown_FMCSwitch24_Cabinet.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown_FMCSwitch24_Cabinet.TabIndex = 60
        Me.NumericUpDown_FMCSwitch24_Cabinet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_FMCSwitch24_Cabinet.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_FMCSwitch13_Slot
        '
        Me.NumericUpDown_FMCSwitch13_Slot.Location = New System.Drawing.Point(210, 16)
        Me.NumericUpDown_FMCSwitch13_Slot.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch13_Slot.Name = "NumericUpDown_FMCSwitch13_Slot"
        Me.NumericUpDown_FMCSwitch13_Slot.Size = New System.Drawing.Size(56, 22)
        Me.NumericUpDown_FMCSwitch13_Slot.TabIndex = 59
        Me.NumericUpDown_FMCSwitch13_Slot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_FMCSwitch13_Cabinet
        '
        Me.NumericUpDown_FMCSwitch13_Cabinet.Location = New System.Drawing.Point(143, 16)
        Me.NumericUpDown_FMCSwitch13_Cabinet.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch13_Cabinet.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_FMCSwitch13_Cabinet.Name = "NumericUpDown_FMCSwitch13_Cabinet"
        Me.NumericUpDown_FMCSwitch13_Cabinet.Size = New System.Drawing.Size(47, 22)
        Me.NumericUpDown_FMCSwitch13_Cabinet.TabIndex = 58
        Me.NumericUpDown_FMCSwitch13_Cabinet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_FMCSwitch13_Cabinet.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox_FMCSwitch13_Cabinet
        '
        Me.TextBox_FMCSwitch13_Cabinet.Location = New System.Drawing.Point(92, 16)
        Me.TextBox_FMCSwitch13_Cabinet.Name = "TextBox_FMCSwitch13_Cabinet"
        Me.TextBox_FMCSwitch13_Cabinet.Size = New System.Drawing.Size(97, 22)
        Me.TextBox_FMCSwitch13_Cabinet.TabIndex = 61
        Me.TextBox_FMCSwitch13_Cabinet.Text = "2"
        '
        'TextBox_FMCSwitch24_Cabinet
        '
        Me.TextBox_FMCSwitch24_Cabinet.Location = New System.Drawing.Point(92, 40)
        Me.TextBox_FMCSwitch24_Cabinet.Name = "TextBox_FMCSwitch24_Cabinet"
        Me.TextBox_FMCSwitch24_Cabinet.Size = New System.Drawing.Size(97, 22)
        Me.TextBox_FMCSwitch24_Cabinet.TabIndex = 63
        Me.TextBox_FMCSwitch24_Cabinet.Text = "2"
        '
        'RadioButton_GaldaLorCabinet
        '
        Me.RadioButton_GaldaLorCabinet.AutoSize = True
        Me.RadioButton_GaldaLorCabinet.Checked = True
        Me.RadioButton_GaldaLorCabinet.Location = New System.Drawing.Point(7, 19)
        Me.RadioButton_GaldaLorCabinet.Name = "RadioButton_GaldaLorCabinet"
        Me.RadioButton_GaldaLorCabinet.Size = New System.Drawing.Size(123, 17)
        Me.RadioButton_GaldaLorCabinet.TabIndex = 55
        Me.RadioButton_GaldaLorCabinet.TabStop = True
        Me.RadioButton_GaldaLorCabinet.Text = "GaldaLor 42U Cabinet"
        Me.RadioButton_GaldaLorCabinet.UseVisualStyleBackColor = True
        '
        'RadioButton_OtherCabinet
        '
        Me.RadioButton_OtherCabinet.AutoSize = True
        Me.RadioButton_OtherCabinet.Location = New System.Drawing.Point(157, 19)
        Me.RadioButton_OtherCabinet.Name = "RadioButton_OtherCabinet"
        Me.RadioButton_OtherCabinet.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton_OtherCabinet.TabIndex = 56
        Me.RadioButton_OtherCabinet.Text = "3rd Party Cabinet"
        Me.RadioButton_OtherCabinet.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Primary"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 16)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Partner"
        '
        'TextBox_PrimaryCabinet
        '
        Me.TextBox_PrimaryCabinet.Location = New System.Drawing.Point(99, 59)
        Me.TextBox_PrimaryCabinet.Name = "TextBox_PrimaryCabinet"
        Me.TextBox_PrimaryCabinet.Size = New System.Drawing.Size(97, 22)
        Me.TextBox_PrimaryCabinet.TabIndex = 8
        Me.TextBox_PrimaryCabinet.Text = "1"
        Me.TextBox_PrimaryCabinet.Visible = False
        '
        'TextBox_PartnerCabinet
        '
        Me.TextBox_PartnerCabinet.Location = New System.Drawing.Point(99, 83)
        Me.TextBox_PartnerCabinet.Name = "TextBox_PartnerCabinet"
        Me.TextBox_PartnerCabinet.Size = New System.Drawing.Size(97, 22)
        Me.TextBox_PartnerCabinet.TabIndex = 57
        Me.TextBox_PartnerCabinet.Text = "1"
        Me.TextBox_PartnerCabinet.Visible = False
        '
        'ErrorProvider2
        '
        Me.ErrorProvider2.ContainerControl = Me
        '
        'UserControl_Filers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_Cabinets)
        Me.Controls.Add(Me.GroupBox_SerialNumbers)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_ClearController)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_Filers"
        Me.Size = New System.Drawing.Size(1102, 645)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox_FC0h.ResumeLayout(False)
        Me.GroupBox_FC0h.PerformLayout()
        Me.GroupBox_FC0g.ResumeLayout(False)
        Me.GroupBox_FC0g.PerformLayout()
        Me.GroupBox_FC0f.ResumeLayout(False)
        Me.GroupBox_FC0f.PerformLayout()
        Me.GroupBox_FC0e.ResumeLayout(False)
        Me.GroupBox_FC0e.PerformLayout()
        Me.GroupBox_FC0d.ResumeLayout(False)
        Me.GroupBox_FC0d.PerformLayout()
        Me.GroupBox_FC0c.ResumeLayout(False)
        Me.GroupBox_FC0c.PerformLayout()
        Me.GroupBox_FC0b.ResumeLayout(False)
        Me.GroupBox_FC0b.PerformLayout()
        Me.GroupBox_FC0a.ResumeLayout(False)
        Me.GroupBox_FC0a.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown_FAS2000_Disk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingSource1.Sort = "Name"
        CType(Me.NumericUpDown_PartnerSlot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PartnerCabinet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PrimarySlot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_PrimaryCabinet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_SerialNumbers.ResumeLayout(False)
        Me.GroupBox_SerialNumbers.PerformLayout()
        Me.GroupBox_Cabinets.ResumeLayout(False)
        Me.GroupBox_Cabinets.PerformLayout()
        Me.GroupBox_switch.ResumeLayout(False)
        Me.GroupBox_switch.PerformLayout()
        CType(Me.NumericUpDown_FMCSwitch24_Slot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_FMCSwitch24_Cabinet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_FMCSwitch13_Slot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_FMCSwitch13_Cabinet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
