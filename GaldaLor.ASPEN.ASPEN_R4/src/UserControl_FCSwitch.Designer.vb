<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_FCSwitch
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
        Me.ComboBoxAdv_SwitchModel = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox_Switch = New System.Windows.Forms.GroupBox()
        Me.Textbox_numberOfPort = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_SwitchClear = New System.Windows.Forms.Button()
        Me.Button_AddSwitch = New System.Windows.Forms.Button()
        Me.TextBox_SwitchName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox_Module = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_ModuleSlot = New System.Windows.Forms.NumericUpDown()
        Me.Button_AddModule = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxAdv_SwitchModule = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.UserControl_FCSwtichTree1 = New GaldaLor.ASPEN.ASPEN_R4.UserControl_FCSwtichTree()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox_Port = New System.Windows.Forms.GroupBox()
        Me.Button_SavePort = New System.Windows.Forms.Button()
        Me.Label_VSAN = New System.Windows.Forms.Label()
        Me.NumericUpDown_VSAN = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_PortConnectedItem = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_PortModuleName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_PortSwitchName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Speed8G = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Speed4G = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Speed2G = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Speed1G = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SpeedAuto = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_TypeAuto = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeTE = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeEX = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeU = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeFL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeNL = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeG = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeE = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeF = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TypeN = New System.Windows.Forms.RadioButton()
        Me.TextBox_PortName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.ComboBoxAdv_SwitchModel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Switch.SuspendLayout()
        Me.GroupBox_Module.SuspendLayout()
        CType(Me.NumericUpDown_ModuleSlot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxAdv_SwitchModule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Port.SuspendLayout()
        CType(Me.NumericUpDown_VSAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBoxAdv_SwitchModel
        '
        Me.ComboBoxAdv_SwitchModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SwitchModel.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SwitchModel.Location = New System.Drawing.Point(116, 58)
        Me.ComboBoxAdv_SwitchModel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBoxAdv_SwitchModel.Name = "ComboBoxAdv_SwitchModel"
        Me.ComboBoxAdv_SwitchModel.Size = New System.Drawing.Size(140, 23)
        Me.ComboBoxAdv_SwitchModel.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SwitchModel.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Switch Name"
        '
        'GroupBox_Switch
        '
        Me.GroupBox_Switch.Controls.Add(Me.Textbox_numberOfPort)
        Me.GroupBox_Switch.Controls.Add(Me.Label6)
        Me.GroupBox_Switch.Controls.Add(Me.Button_SwitchClear)
        Me.GroupBox_Switch.Controls.Add(Me.Button_AddSwitch)
        Me.GroupBox_Switch.Controls.Add(Me.TextBox_SwitchName)
        Me.GroupBox_Switch.Controls.Add(Me.Label2)
        Me.GroupBox_Switch.Controls.Add(Me.Label1)
        Me.GroupBox_Switch.Controls.Add(Me.ComboBoxAdv_SwitchModel)
        Me.GroupBox_Switch.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Switch.Location = New System.Drawing.Point(384, 3)
        Me.GroupBox_Switch.Name = "GroupBox_Switch"
        Me.GroupBox_Switch.Size = New System.Drawing.Size(365, 178)
        Me.GroupBox_Switch.TabIndex = 24
        Me.GroupBox_Switch.TabStop = False
        Me.GroupBox_Switch.Text = "Switch Name"
        '
        'Textbox_numberOfPort
        '
        Me.Textbox_numberOfPort.Location = New System.Drawing.Point(115, 93)
        Me.Textbox_numberOfPort.Name = "Textbox_numberOfPort"
        Me.Textbox_numberOfPort.Size = New System.Drawing.Size(140, 22)
        Me.Textbox_numberOfPort.TabIndex = 29
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(6, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Number of Ports"
        '
        'Button_SwitchClear
        '
        Me.Button_SwitchClear.Location = New System.Drawing.Point(204, 149)
        Me.Button_SwitchClear.Name = "Button_SwitchClear"
        Me.Button_SwitchClear.Size = New System.Drawing.Size(75, 23)
        Me.Button_SwitchClear.TabIndex = 27
        Me.Button_SwitchClear.Text = "Clear"
        Me.Button_SwitchClear.UseVisualStyleBackColor = True
        '
        'Button_AddSwitch
        '
        Me.Button_AddSwitch.Location = New System.Drawing.Point(285, 149)
        Me.Button_AddSwitch.Name = "Button_AddSwitch"
        Me.Button_AddSwitch.Size = New System.Drawing.Size(75, 23)
        Me.Button_AddSwitch.TabIndex = 26
        Me.Button_AddSwitch.Text = "Add"
        Me.Button_AddSwitch.UseVisualStyleBackColor = True
        '
        'TextBox_SwitchName
        '
        Me.TextBox_SwitchName.Location = New System.Drawing.Point(116, 29)
        Me.TextBox_SwitchName.Name = "TextBox_SwitchName"
        Me.TextBox_SwitchName.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_SwitchName.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(6, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Switch Model"
        '
        'GroupBox_Module
        '
        Me.GroupBox_Module.Controls.Add(Me.Label5)
        Me.GroupBox_Module.Controls.Add(Me.NumericUpDown_ModuleSlot)
        Me.GroupBox_Module.Controls.Add(Me.Button_AddModule)
        Me.GroupBox_Module.Controls.Add(Me.Label3)
        Me.GroupBox_Module.Controls.Add(Me.ComboBoxAdv_SwitchModule)
        Me.GroupBox_Module.Enabled = False
        Me.GroupBox_Module.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Module.Location = New System.Drawing.Point(384, 184)
        Me.GroupBox_Module.Name = "GroupBox_Module"
        Me.GroupBox_Module.Size = New System.Drawing.Size(365, 178)
        Me.GroupBox_Module.TabIndex = 26
        Me.GroupBox_Module.TabStop = False
        Me.GroupBox_Module.Text = "Switch Modules"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Module Slot"
        '
        'NumericUpDown_ModuleSlot
        '
        Me.NumericUpDown_ModuleSlot.Location = New System.Drawing.Point(116, 60)
        Me.NumericUpDown_ModuleSlot.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.NumericUpDown_ModuleSlot.Name = "NumericUpDown_ModuleSlot"
        Me.NumericUpDown_ModuleSlot.Size = New System.Drawing.Size(66, 22)
        Me.NumericUpDown_ModuleSlot.TabIndex = 28
        '
        'Button_AddModule
        '
        Me.Button_AddModule.Location = New System.Drawing.Point(282, 144)
        Me.Button_AddModule.Name = "Button_AddModule"
        Me.Button_AddModule.Size = New System.Drawing.Size(75, 23)
        Me.Button_AddModule.TabIndex = 27
        Me.Button_AddModule.Text = "Add"
        Me.Button_AddModule.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Switch Module"
        '
        'ComboBoxAdv_SwitchModule
        '
        Me.ComboBoxAdv_SwitchModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAdv_SwitchModule.IgnoreThemeBackground = True
        Me.ComboBoxAdv_SwitchModule.Location = New System.Drawing.Point(116, 29)
        Me.ComboBoxAdv_SwitchModule.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBoxAdv_SwitchModule.Name = "ComboBoxAdv_SwitchModule"
        Me.ComboBoxAdv_SwitchModule.Size = New System.Drawing.Size(140, 23)
        Me.ComboBoxAdv_SwitchModule.SuppressDropDownEvent = False
        Me.ComboBoxAdv_SwitchModule.TabIndex = 22
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.UserControl_FCSwtichTree1)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(375, 555)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Switch Explorer"
        '
        'UserControl_FCSwtichTree1
        '
        Me.UserControl_FCSwtichTree1.AllowDrop = True
        Me.UserControl_FCSwtichTree1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserControl_FCSwtichTree1.Location = New System.Drawing.Point(3, 18)
        Me.UserControl_FCSwtichTree1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.UserControl_FCSwtichTree1.Name = "UserControl_FCSwtichTree1"
        Me.UserControl_FCSwtichTree1.Size = New System.Drawing.Size(369, 534)
        Me.UserControl_FCSwtichTree1.TabIndex = 27
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBox_Port
        '
        Me.GroupBox_Port.Controls.Add(Me.Button_SavePort)
        Me.GroupBox_Port.Controls.Add(Me.Label_VSAN)
        Me.GroupBox_Port.Controls.Add(Me.NumericUpDown_VSAN)
        Me.GroupBox_Port.Controls.Add(Me.TextBox_PortConnectedItem)
        Me.GroupBox_Port.Controls.Add(Me.Label9)
        Me.GroupBox_Port.Controls.Add(Me.TextBox_PortModuleName)
        Me.GroupBox_Port.Controls.Add(Me.Label7)
        Me.GroupBox_Port.Controls.Add(Me.TextBox_PortSwitchName)
        Me.GroupBox_Port.Controls.Add(Me.Label4)
        Me.GroupBox_Port.Controls.Add(Me.GroupBox2)
        Me.GroupBox_Port.Controls.Add(Me.GroupBox1)
        Me.GroupBox_Port.Controls.Add(Me.TextBox_PortName)
        Me.GroupBox_Port.Controls.Add(Me.Label8)
        Me.GroupBox_Port.Enabled = False
        Me.GroupBox_Port.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.GroupBox_Port.Location = New System.Drawing.Point(384, 368)
        Me.GroupBox_Port.Name = "GroupBox_Port"
        Me.GroupBox_Port.Size = New System.Drawing.Size(365, 191)
        Me.GroupBox_Port.TabIndex = 30
        Me.GroupBox_Port.TabStop = False
        Me.GroupBox_Port.Text = "Port Configuration"
        '
        'Button_SavePort
        '
        Me.Button_SavePort.Location = New System.Drawing.Point(282, 135)
        Me.Button_SavePort.Name = "Button_SavePort"
        Me.Button_SavePort.Size = New System.Drawing.Size(75, 23)
        Me.Button_SavePort.TabIndex = 27
        Me.Button_SavePort.Text = "Save"
        Me.Button_SavePort.UseVisualStyleBackColor = True
        '
        'Label_VSAN
        '
        Me.Label_VSAN.AutoSize = True
        Me.Label_VSAN.Location = New System.Drawing.Point(6, 135)
        Me.Label_VSAN.Name = "Label_VSAN"
        Me.Label_VSAN.Size = New System.Drawing.Size(44, 16)
        Me.Label_VSAN.TabIndex = 40
        Me.Label_VSAN.Text = "VSAN"
        '
        'NumericUpDown_VSAN
        '
        Me.NumericUpDown_VSAN.Location = New System.Drawing.Point(116, 133)
        Me.NumericUpDown_VSAN.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NumericUpDown_VSAN.Name = "NumericUpDown_VSAN"
        Me.NumericUpDown_VSAN.Size = New System.Drawing.Size(48, 22)
        Me.NumericUpDown_VSAN.TabIndex = 39
        Me.NumericUpDown_VSAN.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox_PortConnectedItem
        '
        Me.TextBox_PortConnectedItem.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_PortConnectedItem.Location = New System.Drawing.Point(116, 105)
        Me.TextBox_PortConnectedItem.Name = "TextBox_PortConnectedItem"
        Me.TextBox_PortConnectedItem.ReadOnly = True
        Me.TextBox_PortConnectedItem.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_PortConnectedItem.TabIndex = 38
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 16)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Connected Item"
        '
        'TextBox_PortModuleName
        '
        Me.TextBox_PortModuleName.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_PortModuleName.Location = New System.Drawing.Point(116, 49)
        Me.TextBox_PortModuleName.Name = "TextBox_PortModuleName"
        Me.TextBox_PortModuleName.ReadOnly = True
        Me.TextBox_PortModuleName.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_PortModuleName.TabIndex = 36
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Module Name"
        '
        'TextBox_PortSwitchName
        '
        Me.TextBox_PortSwitchName.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_PortSwitchName.Location = New System.Drawing.Point(116, 21)
        Me.TextBox_PortSwitchName.Name = "TextBox_PortSwitchName"
        Me.TextBox_PortSwitchName.ReadOnly = True
        Me.TextBox_PortSwitchName.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_PortSwitchName.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 16)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Switch Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton_Speed8G)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Speed4G)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Speed2G)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Speed1G)
        Me.GroupBox2.Controls.Add(Me.RadioButton_SpeedAuto)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 161)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(115, 181)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Port Speed"
        Me.GroupBox2.Visible = False
        '
        'RadioButton_Speed8G
        '
        Me.RadioButton_Speed8G.AutoSize = True
        Me.RadioButton_Speed8G.Location = New System.Drawing.Point(6, 125)
        Me.RadioButton_Speed8G.Name = "RadioButton_Speed8G"
        Me.RadioButton_Speed8G.Size = New System.Drawing.Size(50, 20)
        Me.RadioButton_Speed8G.TabIndex = 4
        Me.RadioButton_Speed8G.TabStop = True
        Me.RadioButton_Speed8G.Text = "8Gb"
        Me.RadioButton_Speed8G.UseVisualStyleBackColor = True
        '
        'RadioButton_Speed4G
        '
        Me.RadioButton_Speed4G.AutoSize = True
        Me.RadioButton_Speed4G.Location = New System.Drawing.Point(6, 99)
        Me.RadioButton_Speed4G.Name = "RadioButton_Speed4G"
        Me.RadioButton_Speed4G.Size = New System.Drawing.Size(50, 20)
        Me.RadioButton_Speed4G.TabIndex = 3
        Me.RadioButton_Speed4G.TabStop = True
        Me.RadioButton_Speed4G.Text = "4Gb"
        Me.RadioButton_Speed4G.UseVisualStyleBackColor = True
        '
        'RadioButton_Speed2G
        '
        Me.RadioButton_Speed2G.AutoSize = True
        Me.RadioButton_Speed2G.Location = New System.Drawing.Point(6, 73)
        Me.RadioButton_Speed2G.Name = "RadioButton_Speed2G"
        Me.RadioButton_Speed2G.Size = New System.Drawing.Size(50, 20)
        Me.RadioButton_Speed2G.TabIndex = 2
        Me.RadioButton_Speed2G.TabStop = True
        Me.RadioButton_Speed2G.Text = "2Gb"
        Me.RadioButton_Speed2G.UseVisualStyleBackColor = True
        '
        'RadioButton_Speed1G
        '
        Me.RadioButton_Speed1G.AutoSize = True
        Me.RadioButton_Speed1G.Location = New System.Drawing.Point(6, 47)
        Me.RadioButton_Speed1G.Name = "RadioButton_Speed1G"
        Me.RadioButton_Speed1G.Size = New System.Drawing.Size(50, 20)
        Me.RadioButton_Speed1G.TabIndex = 1
        Me.RadioButton_Speed1G.TabStop = True
        Me.RadioButton_Speed1G.Text = "1Gb"
        Me.RadioButton_Speed1G.UseVisualStyleBackColor = True
        '
        'RadioButton_SpeedAuto
        '
        Me.RadioButton_SpeedAuto.AutoSize = True
        Me.RadioButton_SpeedAuto.Location = New System.Drawing.Point(6, 21)
        Me.RadioButton_SpeedAuto.Name = "RadioButton_SpeedAuto"
        Me.RadioButton_SpeedAuto.Size = New System.Drawing.Size(53, 20)
        Me.RadioButton_SpeedAuto.TabIndex = 0
        Me.RadioButton_SpeedAuto.TabStop = True
        Me.RadioButton_SpeedAuto.Text = "Auto"
        Me.RadioButton_SpeedAuto.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeAuto)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeTE)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeEX)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeU)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeL)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeFL)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeNL)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeG)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeE)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeF)
        Me.GroupBox1.Controls.Add(Me.RadioButton_TypeN)
        Me.GroupBox1.Location = New System.Drawing.Point(130, 161)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 181)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Port Type"
        Me.GroupBox1.Visible = False
        '
        'RadioButton_TypeAuto
        '
        Me.RadioButton_TypeAuto.AutoSize = True
        Me.RadioButton_TypeAuto.Location = New System.Drawing.Point(6, 125)
        Me.RadioButton_TypeAuto.Name = "RadioButton_TypeAuto"
        Me.RadioButton_TypeAuto.Size = New System.Drawing.Size(53, 20)
        Me.RadioButton_TypeAuto.TabIndex = 8
        Me.RadioButton_TypeAuto.TabStop = True
        Me.RadioButton_TypeAuto.Text = "Auto"
        Me.RadioButton_TypeAuto.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeTE
        '
        Me.RadioButton_TypeTE.AutoSize = True
        Me.RadioButton_TypeTE.Location = New System.Drawing.Point(143, 151)
        Me.RadioButton_TypeTE.Name = "RadioButton_TypeTE"
        Me.RadioButton_TypeTE.Size = New System.Drawing.Size(73, 20)
        Me.RadioButton_TypeTE.TabIndex = 9
        Me.RadioButton_TypeTE.TabStop = True
        Me.RadioButton_TypeTE.Text = "TE_Port"
        Me.RadioButton_TypeTE.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeEX
        '
        Me.RadioButton_TypeEX.AutoSize = True
        Me.RadioButton_TypeEX.Location = New System.Drawing.Point(143, 125)
        Me.RadioButton_TypeEX.Name = "RadioButton_TypeEX"
        Me.RadioButton_TypeEX.Size = New System.Drawing.Size(73, 20)
        Me.RadioButton_TypeEX.TabIndex = 8
        Me.RadioButton_TypeEX.TabStop = True
        Me.RadioButton_TypeEX.Text = "EX_Port"
        Me.RadioButton_TypeEX.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeU
        '
        Me.RadioButton_TypeU.AutoSize = True
        Me.RadioButton_TypeU.Location = New System.Drawing.Point(143, 99)
        Me.RadioButton_TypeU.Name = "RadioButton_TypeU"
        Me.RadioButton_TypeU.Size = New System.Drawing.Size(66, 20)
        Me.RadioButton_TypeU.TabIndex = 7
        Me.RadioButton_TypeU.TabStop = True
        Me.RadioButton_TypeU.Text = "U_Port"
        Me.RadioButton_TypeU.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeL
        '
        Me.RadioButton_TypeL.AutoSize = True
        Me.RadioButton_TypeL.Location = New System.Drawing.Point(143, 73)
        Me.RadioButton_TypeL.Name = "RadioButton_TypeL"
        Me.RadioButton_TypeL.Size = New System.Drawing.Size(64, 20)
        Me.RadioButton_TypeL.TabIndex = 6
        Me.RadioButton_TypeL.TabStop = True
        Me.RadioButton_TypeL.Text = "L_Port"
        Me.RadioButton_TypeL.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeFL
        '
        Me.RadioButton_TypeFL.AutoSize = True
        Me.RadioButton_TypeFL.Location = New System.Drawing.Point(143, 47)
        Me.RadioButton_TypeFL.Name = "RadioButton_TypeFL"
        Me.RadioButton_TypeFL.Size = New System.Drawing.Size(72, 20)
        Me.RadioButton_TypeFL.TabIndex = 5
        Me.RadioButton_TypeFL.TabStop = True
        Me.RadioButton_TypeFL.Text = "FL_Port"
        Me.RadioButton_TypeFL.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeNL
        '
        Me.RadioButton_TypeNL.AutoSize = True
        Me.RadioButton_TypeNL.Location = New System.Drawing.Point(143, 21)
        Me.RadioButton_TypeNL.Name = "RadioButton_TypeNL"
        Me.RadioButton_TypeNL.Size = New System.Drawing.Size(73, 20)
        Me.RadioButton_TypeNL.TabIndex = 4
        Me.RadioButton_TypeNL.TabStop = True
        Me.RadioButton_TypeNL.Text = "NL_Port"
        Me.RadioButton_TypeNL.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeG
        '
        Me.RadioButton_TypeG.AutoSize = True
        Me.RadioButton_TypeG.Location = New System.Drawing.Point(6, 99)
        Me.RadioButton_TypeG.Name = "RadioButton_TypeG"
        Me.RadioButton_TypeG.Size = New System.Drawing.Size(67, 20)
        Me.RadioButton_TypeG.TabIndex = 3
        Me.RadioButton_TypeG.TabStop = True
        Me.RadioButton_TypeG.Text = "G_Port"
        Me.RadioButton_TypeG.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeE
        '
        Me.RadioButton_TypeE.AutoSize = True
        Me.RadioButton_TypeE.Location = New System.Drawing.Point(6, 73)
        Me.RadioButton_TypeE.Name = "RadioButton_TypeE"
        Me.RadioButton_TypeE.Size = New System.Drawing.Size(66, 20)
        Me.RadioButton_TypeE.TabIndex = 2
        Me.RadioButton_TypeE.TabStop = True
        Me.RadioButton_TypeE.Text = "E_Port"
        Me.RadioButton_TypeE.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeF
        '
        Me.RadioButton_TypeF.AutoSize = True
        Me.RadioButton_TypeF.Location = New System.Drawing.Point(6, 47)
        Me.RadioButton_TypeF.Name = "RadioButton_TypeF"
        Me.RadioButton_TypeF.Size = New System.Drawing.Size(65, 20)
        Me.RadioButton_TypeF.TabIndex = 1
        Me.RadioButton_TypeF.TabStop = True
        Me.RadioButton_TypeF.Text = "F_Port"
        Me.RadioButton_TypeF.UseVisualStyleBackColor = True
        '
        'RadioButton_TypeN
        '
        Me.RadioButton_TypeN.AutoSize = True
        Me.RadioButton_TypeN.Location = New System.Drawing.Point(6, 21)
        Me.RadioButton_TypeN.Name = "RadioButton_TypeN"
        Me.RadioButton_TypeN.Size = New System.Drawing.Size(66, 20)
        Me.RadioButton_TypeN.TabIndex = 0
        Me.RadioButton_TypeN.TabStop = True
        Me.RadioButton_TypeN.Text = "N_Port"
        Me.RadioButton_TypeN.UseVisualStyleBackColor = True
        '
        'TextBox_PortName
        '
        Me.TextBox_PortName.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox_PortName.Location = New System.Drawing.Point(116, 77)
        Me.TextBox_PortName.Name = "TextBox_PortName"
        Me.TextBox_PortName.ReadOnly = True
        Me.TextBox_PortName.Size = New System.Drawing.Size(140, 22)
        Me.TextBox_PortName.TabIndex = 25
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Port Name"
        '
        'UserControl_FCSwitch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_Port)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox_Module)
        Me.Controls.Add(Me.GroupBox_Switch)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "UserControl_FCSwitch"
        Me.Size = New System.Drawing.Size(849, 598)
        CType(Me.ComboBoxAdv_SwitchModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Switch.ResumeLayout(False)
        Me.GroupBox_Switch.PerformLayout()
        Me.GroupBox_Module.ResumeLayout(False)
        Me.GroupBox_Module.PerformLayout()
        CType(Me.NumericUpDown_ModuleSlot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxAdv_SwitchModule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Port.ResumeLayout(False)
        Me.GroupBox_Port.PerformLayout()
        CType(Me.NumericUpDown_VSAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboBoxAdv_SwitchModel As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Switch As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Module As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAdv_SwitchModule As Syncfusion.Windows.Forms.Tools.ComboBoxAdv
    Friend WithEvents TextBox_SwitchName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_AddSwitch As System.Windows.Forms.Button
    Friend WithEvents Button_AddModule As System.Windows.Forms.Button
    Friend WithEvents UserControl_FCSwtichTree1 As GaldaLor.ASPEN.ASPEN_R4.UserControl_FCSwtichTree
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SwitchClear As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_ModuleSlot As System.Windows.Forms.NumericUpDown
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox_Port As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SavePort As System.Windows.Forms.Button
    Friend WithEvents TextBox_PortName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_TypeU As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeFL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeNL As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeG As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeN As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Speed4G As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Speed2G As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Speed1G As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SpeedAuto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeAuto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Speed8G As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeTE As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TypeEX As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox_PortModuleName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PortSwitchName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PortConnectedItem As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_VSAN As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_VSAN As System.Windows.Forms.NumericUpDown
    Friend WithEvents Textbox_numberOfPort As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
