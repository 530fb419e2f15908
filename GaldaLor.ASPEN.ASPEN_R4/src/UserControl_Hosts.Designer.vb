<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Hosts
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
        Me.components = New System.ComponentModel.Container
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_OS = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_Hostname = New System.Windows.Forms.TextBox
        Me.GroupBox_Host = New System.Windows.Forms.GroupBox
        Me.ComboBox_SnapDriveVersion = New System.Windows.Forms.ComboBox
        Me.Label_SnapDriveVersion = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox_IPAddress = New System.Windows.Forms.TextBox
        Me.Label_SnapDriveAccount = New System.Windows.Forms.Label
        Me.TextBox_SnapDriveSvcAccount = New System.Windows.Forms.TextBox
        Me.Label_ClusterGroup = New System.Windows.Forms.Label
        Me.TextBox_ClusterGroup = New System.Windows.Forms.TextBox
        Me.Button_Host_Clear = New System.Windows.Forms.Button
        Me.Button_SaveHost = New System.Windows.Forms.Button
        Me.GroupBox_HBA = New System.Windows.Forms.GroupBox
        Me.ComboBox_Hostname = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox_HBAModel = New System.Windows.Forms.TextBox
        Me.TextBox_HBAManufacturer = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox_Alias = New System.Windows.Forms.TextBox
        Me.Button_HBA_Clear = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox_Multipath = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox_Driver = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox_Firmware = New System.Windows.Forms.TextBox
        Me.Label_Address = New System.Windows.Forms.Label
        Me.TextBox_Address = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button_Save_HBA = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton_iSCSI_SW = New System.Windows.Forms.RadioButton
        Me.RadioButton_iSCSI = New System.Windows.Forms.RadioButton
        Me.RadioButton_FCP = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox_HBAName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_Host.SuspendLayout()
        Me.GroupBox_HBA.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Operating System"
        '
        'ComboBox_OS
        '
        Me.ComboBox_OS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_OS.FormattingEnabled = True
        Me.ComboBox_OS.Items.AddRange(New Object() {"Windows 2000", "Windows 2003", "Windows 2008", "Solaris", "Redhat Linux", "HP-UX", "AIX", "VMWare", "Novell"})
        Me.ComboBox_OS.Location = New System.Drawing.Point(181, 44)
        Me.ComboBox_OS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox_OS.Name = "ComboBox_OS"
        Me.ComboBox_OS.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_OS.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Hostname"
        '
        'TextBox_Hostname
        '
        Me.TextBox_Hostname.Location = New System.Drawing.Point(181, 17)
        Me.TextBox_Hostname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Hostname.Name = "TextBox_Hostname"
        Me.TextBox_Hostname.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Hostname.TabIndex = 0
        '
        'GroupBox_Host
        '
        Me.GroupBox_Host.Controls.Add(Me.ComboBox_SnapDriveVersion)
        Me.GroupBox_Host.Controls.Add(Me.Label_SnapDriveVersion)
        Me.GroupBox_Host.Controls.Add(Me.Label11)
        Me.GroupBox_Host.Controls.Add(Me.TextBox_IPAddress)
        Me.GroupBox_Host.Controls.Add(Me.Label_SnapDriveAccount)
        Me.GroupBox_Host.Controls.Add(Me.TextBox_SnapDriveSvcAccount)
        Me.GroupBox_Host.Controls.Add(Me.Label_ClusterGroup)
        Me.GroupBox_Host.Controls.Add(Me.TextBox_ClusterGroup)
        Me.GroupBox_Host.Controls.Add(Me.Button_Host_Clear)
        Me.GroupBox_Host.Controls.Add(Me.Button_SaveHost)
        Me.GroupBox_Host.Controls.Add(Me.Label1)
        Me.GroupBox_Host.Controls.Add(Me.ComboBox_OS)
        Me.GroupBox_Host.Controls.Add(Me.TextBox_Hostname)
        Me.GroupBox_Host.Controls.Add(Me.Label4)
        Me.GroupBox_Host.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Host.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox_Host.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Host.Name = "GroupBox_Host"
        Me.GroupBox_Host.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_Host.Size = New System.Drawing.Size(397, 253)
        Me.GroupBox_Host.TabIndex = 13
        Me.GroupBox_Host.TabStop = False
        Me.GroupBox_Host.Text = "Host Information"
        '
        'ComboBox_SnapDriveVersion
        '
        Me.ComboBox_SnapDriveVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_SnapDriveVersion.Enabled = False
        Me.ComboBox_SnapDriveVersion.FormattingEnabled = True
        Me.ComboBox_SnapDriveVersion.Items.AddRange(New Object() {"SnapDrive for Windows 5", "SnapDrive for Windows 6"})
        Me.ComboBox_SnapDriveVersion.Location = New System.Drawing.Point(181, 71)
        Me.ComboBox_SnapDriveVersion.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox_SnapDriveVersion.Name = "ComboBox_SnapDriveVersion"
        Me.ComboBox_SnapDriveVersion.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_SnapDriveVersion.TabIndex = 2
        '
        'Label_SnapDriveVersion
        '
        Me.Label_SnapDriveVersion.AutoSize = True
        Me.Label_SnapDriveVersion.Location = New System.Drawing.Point(7, 74)
        Me.Label_SnapDriveVersion.Name = "Label_SnapDriveVersion"
        Me.Label_SnapDriveVersion.Size = New System.Drawing.Size(114, 16)
        Me.Label_SnapDriveVersion.TabIndex = 23
        Me.Label_SnapDriveVersion.Text = "SnapDrive Version"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "IP Address"
        '
        'TextBox_IPAddress
        '
        Me.TextBox_IPAddress.Location = New System.Drawing.Point(181, 150)
        Me.TextBox_IPAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_IPAddress.Name = "TextBox_IPAddress"
        Me.TextBox_IPAddress.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_IPAddress.TabIndex = 5
        '
        'Label_SnapDriveAccount
        '
        Me.Label_SnapDriveAccount.AutoSize = True
        Me.Label_SnapDriveAccount.Location = New System.Drawing.Point(7, 128)
        Me.Label_SnapDriveAccount.Name = "Label_SnapDriveAccount"
        Me.Label_SnapDriveAccount.Size = New System.Drawing.Size(164, 16)
        Me.Label_SnapDriveAccount.TabIndex = 19
        Me.Label_SnapDriveAccount.Text = "SnapDrive Service Account"
        '
        'TextBox_SnapDriveSvcAccount
        '
        Me.TextBox_SnapDriveSvcAccount.Enabled = False
        Me.TextBox_SnapDriveSvcAccount.Location = New System.Drawing.Point(181, 125)
        Me.TextBox_SnapDriveSvcAccount.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_SnapDriveSvcAccount.Name = "TextBox_SnapDriveSvcAccount"
        Me.TextBox_SnapDriveSvcAccount.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_SnapDriveSvcAccount.TabIndex = 4
        '
        'Label_ClusterGroup
        '
        Me.Label_ClusterGroup.AutoSize = True
        Me.Label_ClusterGroup.Location = New System.Drawing.Point(7, 102)
        Me.Label_ClusterGroup.Name = "Label_ClusterGroup"
        Me.Label_ClusterGroup.Size = New System.Drawing.Size(88, 16)
        Me.Label_ClusterGroup.TabIndex = 17
        Me.Label_ClusterGroup.Text = "Cluster Group"
        '
        'TextBox_ClusterGroup
        '
        Me.TextBox_ClusterGroup.Location = New System.Drawing.Point(181, 99)
        Me.TextBox_ClusterGroup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_ClusterGroup.Name = "TextBox_ClusterGroup"
        Me.TextBox_ClusterGroup.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_ClusterGroup.TabIndex = 3
        '
        'Button_Host_Clear
        '
        Me.Button_Host_Clear.Location = New System.Drawing.Point(213, 223)
        Me.Button_Host_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Host_Clear.Name = "Button_Host_Clear"
        Me.Button_Host_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_Host_Clear.TabIndex = 7
        Me.Button_Host_Clear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.Button_Host_Clear, "Clear form to add new Host")
        Me.Button_Host_Clear.UseVisualStyleBackColor = True
        '
        'Button_SaveHost
        '
        Me.Button_SaveHost.Location = New System.Drawing.Point(294, 223)
        Me.Button_SaveHost.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_SaveHost.Name = "Button_SaveHost"
        Me.Button_SaveHost.Size = New System.Drawing.Size(75, 23)
        Me.Button_SaveHost.TabIndex = 6
        Me.Button_SaveHost.Text = "Save"
        Me.Button_SaveHost.UseVisualStyleBackColor = True
        '
        'GroupBox_HBA
        '
        Me.GroupBox_HBA.Controls.Add(Me.ComboBox_Hostname)
        Me.GroupBox_HBA.Controls.Add(Me.Label6)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_HBAModel)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_HBAManufacturer)
        Me.GroupBox_HBA.Controls.Add(Me.Label10)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_Alias)
        Me.GroupBox_HBA.Controls.Add(Me.Button_HBA_Clear)
        Me.GroupBox_HBA.Controls.Add(Me.Label9)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_Multipath)
        Me.GroupBox_HBA.Controls.Add(Me.Label8)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_Driver)
        Me.GroupBox_HBA.Controls.Add(Me.Label7)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_Firmware)
        Me.GroupBox_HBA.Controls.Add(Me.Label_Address)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_Address)
        Me.GroupBox_HBA.Controls.Add(Me.Label5)
        Me.GroupBox_HBA.Controls.Add(Me.Button_Save_HBA)
        Me.GroupBox_HBA.Controls.Add(Me.GroupBox3)
        Me.GroupBox_HBA.Controls.Add(Me.Label2)
        Me.GroupBox_HBA.Controls.Add(Me.TextBox_HBAName)
        Me.GroupBox_HBA.Controls.Add(Me.Label3)
        Me.GroupBox_HBA.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_HBA.Location = New System.Drawing.Point(408, 5)
        Me.GroupBox_HBA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_HBA.Name = "GroupBox_HBA"
        Me.GroupBox_HBA.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox_HBA.Size = New System.Drawing.Size(375, 418)
        Me.GroupBox_HBA.TabIndex = 14
        Me.GroupBox_HBA.TabStop = False
        Me.GroupBox_HBA.Text = "Host Bus Adapters"
        '
        'ComboBox_Hostname
        '
        Me.ComboBox_Hostname.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Hostname.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ComboBox_Hostname.FormattingEnabled = True
        Me.ComboBox_Hostname.Location = New System.Drawing.Point(161, 65)
        Me.ComboBox_Hostname.Name = "ComboBox_Hostname"
        Me.ComboBox_Hostname.Size = New System.Drawing.Size(188, 24)
        Me.ComboBox_Hostname.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(6, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Hostname"
        '
        'TextBox_HBAModel
        '
        Me.TextBox_HBAModel.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_HBAModel.Location = New System.Drawing.Point(161, 143)
        Me.TextBox_HBAModel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_HBAModel.Name = "TextBox_HBAModel"
        Me.TextBox_HBAModel.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_HBAModel.TabIndex = 11
        '
        'TextBox_HBAManufacturer
        '
        Me.TextBox_HBAManufacturer.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_HBAManufacturer.Location = New System.Drawing.Point(161, 118)
        Me.TextBox_HBAManufacturer.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_HBAManufacturer.Name = "TextBox_HBAManufacturer"
        Me.TextBox_HBAManufacturer.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_HBAManufacturer.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 344)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 16)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Alias"
        '
        'TextBox_Alias
        '
        Me.TextBox_Alias.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_Alias.Location = New System.Drawing.Point(161, 337)
        Me.TextBox_Alias.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Alias.Name = "TextBox_Alias"
        Me.TextBox_Alias.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Alias.TabIndex = 16
        '
        'Button_HBA_Clear
        '
        Me.Button_HBA_Clear.Location = New System.Drawing.Point(203, 378)
        Me.Button_HBA_Clear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_HBA_Clear.Name = "Button_HBA_Clear"
        Me.Button_HBA_Clear.Size = New System.Drawing.Size(75, 23)
        Me.Button_HBA_Clear.TabIndex = 18
        Me.Button_HBA_Clear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.Button_HBA_Clear, "Clear form to add new HBA")
        Me.Button_HBA_Clear.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 300)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Multipath Driver"
        '
        'TextBox_Multipath
        '
        Me.TextBox_Multipath.Location = New System.Drawing.Point(161, 297)
        Me.TextBox_Multipath.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Multipath.Name = "TextBox_Multipath"
        Me.TextBox_Multipath.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Multipath.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 16)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Driver Version"
        '
        'TextBox_Driver
        '
        Me.TextBox_Driver.Location = New System.Drawing.Point(161, 271)
        Me.TextBox_Driver.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Driver.Name = "TextBox_Driver"
        Me.TextBox_Driver.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Driver.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Firmware Version"
        '
        'TextBox_Firmware
        '
        Me.TextBox_Firmware.Location = New System.Drawing.Point(161, 245)
        Me.TextBox_Firmware.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Firmware.Name = "TextBox_Firmware"
        Me.TextBox_Firmware.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Firmware.TabIndex = 13
        '
        'Label_Address
        '
        Me.Label_Address.AutoSize = True
        Me.Label_Address.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Address.Location = New System.Drawing.Point(7, 174)
        Me.Label_Address.Name = "Label_Address"
        Me.Label_Address.Size = New System.Drawing.Size(48, 13)
        Me.Label_Address.TabIndex = 17
        Me.Label_Address.Text = "WWPN"
        '
        'TextBox_Address
        '
        Me.TextBox_Address.Location = New System.Drawing.Point(161, 169)
        Me.TextBox_Address.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_Address.Name = "TextBox_Address"
        Me.TextBox_Address.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_Address.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "NIC Model"
        '
        'Button_Save_HBA
        '
        Me.Button_Save_HBA.Location = New System.Drawing.Point(284, 378)
        Me.Button_Save_HBA.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_Save_HBA.Name = "Button_Save_HBA"
        Me.Button_Save_HBA.Size = New System.Drawing.Size(75, 23)
        Me.Button_Save_HBA.TabIndex = 17
        Me.Button_Save_HBA.Text = "Add"
        Me.Button_Save_HBA.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton_iSCSI_SW)
        Me.GroupBox3.Controls.Add(Me.RadioButton_iSCSI)
        Me.GroupBox3.Controls.Add(Me.RadioButton_FCP)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(339, 44)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'RadioButton_iSCSI_SW
        '
        Me.RadioButton_iSCSI_SW.AutoSize = True
        Me.RadioButton_iSCSI_SW.Location = New System.Drawing.Point(177, 16)
        Me.RadioButton_iSCSI_SW.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_iSCSI_SW.Name = "RadioButton_iSCSI_SW"
        Me.RadioButton_iSCSI_SW.Size = New System.Drawing.Size(159, 20)
        Me.RadioButton_iSCSI_SW.TabIndex = 2
        Me.RadioButton_iSCSI_SW.TabStop = True
        Me.RadioButton_iSCSI_SW.Text = "iSCSI Software Initiator"
        Me.RadioButton_iSCSI_SW.UseVisualStyleBackColor = True
        '
        'RadioButton_iSCSI
        '
        Me.RadioButton_iSCSI.AutoSize = True
        Me.RadioButton_iSCSI.Location = New System.Drawing.Point(92, 16)
        Me.RadioButton_iSCSI.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_iSCSI.Name = "RadioButton_iSCSI"
        Me.RadioButton_iSCSI.Size = New System.Drawing.Size(59, 20)
        Me.RadioButton_iSCSI.TabIndex = 1
        Me.RadioButton_iSCSI.TabStop = True
        Me.RadioButton_iSCSI.Text = "iSCSI"
        Me.RadioButton_iSCSI.UseVisualStyleBackColor = True
        '
        'RadioButton_FCP
        '
        Me.RadioButton_FCP.AutoSize = True
        Me.RadioButton_FCP.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton_FCP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton_FCP.Name = "RadioButton_FCP"
        Me.RadioButton_FCP.Size = New System.Drawing.Size(52, 20)
        Me.RadioButton_FCP.TabIndex = 0
        Me.RadioButton_FCP.TabStop = True
        Me.RadioButton_FCP.Text = "FCP"
        Me.RadioButton_FCP.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(7, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "NIC Name"
        '
        'TextBox_HBAName
        '
        Me.TextBox_HBAName.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.TextBox_HBAName.Location = New System.Drawing.Point(161, 92)
        Me.TextBox_HBAName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_HBAName.Name = "TextBox_HBAName"
        Me.TextBox_HBAName.Size = New System.Drawing.Size(188, 22)
        Me.TextBox_HBAName.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(7, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "NIC Manufacturer"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UserControl_Hosts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_HBA)
        Me.Controls.Add(Me.GroupBox_Host)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UserControl_Hosts"
        Me.Size = New System.Drawing.Size(854, 455)
        Me.GroupBox_Host.ResumeLayout(False)
        Me.GroupBox_Host.PerformLayout()
        Me.GroupBox_HBA.ResumeLayout(False)
        Me.GroupBox_HBA.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_OS As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Hostname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_HBAName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_iSCSI_SW As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_iSCSI As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_FCP As System.Windows.Forms.RadioButton
    Friend WithEvents Button_SaveHost As System.Windows.Forms.Button
    Friend WithEvents Label_Address As System.Windows.Forms.Label
    Friend WithEvents TextBox_Address As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_Save_HBA As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Multipath As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Driver As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Firmware As System.Windows.Forms.TextBox
    Friend WithEvents Button_Host_Clear As System.Windows.Forms.Button
    Friend WithEvents Button_HBA_Clear As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label_ClusterGroup As System.Windows.Forms.Label
    Friend WithEvents TextBox_ClusterGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Alias As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents GroupBox_Host As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox_HBA As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_HBAModel As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_HBAManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label_SnapDriveAccount As System.Windows.Forms.Label
    Friend WithEvents TextBox_SnapDriveSvcAccount As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Hostname As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox_IPAddress As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_SnapDriveVersion As System.Windows.Forms.ComboBox
    Friend WithEvents Label_SnapDriveVersion As System.Windows.Forms.Label
End Class
