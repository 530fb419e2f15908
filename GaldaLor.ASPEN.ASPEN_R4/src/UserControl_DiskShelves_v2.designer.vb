Partial Class UserControl_DiskShelves_v2
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNodeAdvStyleInfo4 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo5 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo6 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim TreeNodeAdvStyleInfo7 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox_RAWSpace = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Controllers = New Syncfusion.Windows.Forms.Tools.ComboBoxAdv()
        Me.GroupBox_Stack = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RB_CabinetType = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Button_CabinetBottom = New System.Windows.Forms.Button()
        Me.Button_CabinetTop = New System.Windows.Forms.Button()
        Me.Button_Decrement_Cab = New System.Windows.Forms.Button()
        Me.Button_Increment_Cab = New System.Windows.Forms.Button()
        Me.NumericUpDown_Cabinet_1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox_StackLocation = New System.Windows.Forms.GroupBox()
        Me.RadioButton_Location_B = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Location_A = New System.Windows.Forms.RadioButton()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.GroupBox_StackType = New System.Windows.Forms.GroupBox()
        Me.RadioButton_ATA = New System.Windows.Forms.RadioButton()
        Me.RadioButton_FC = New System.Windows.Forms.RadioButton()
        Me.Button_ClearShelf1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_1000ATA = New System.Windows.Forms.Label()
        Me.Label_750ATA = New System.Windows.Forms.Label()
        Me.Label_500ATA = New System.Windows.Forms.Label()
        Me.Label_450FC = New System.Windows.Forms.Label()
        Me.Label_300FC = New System.Windows.Forms.Label()
        Me.Label_144FC = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_ClearShelf6 = New System.Windows.Forms.Button()
        Me.Button_ClearShelf5 = New System.Windows.Forms.Button()
        Me.Button_ClearShelf4 = New System.Windows.Forms.Button()
        Me.Button_ClearShelf3 = New System.Windows.Forms.Button()
        Me.Button_ClearShelf2 = New System.Windows.Forms.Button()
        Me.Button_AddStack = New System.Windows.Forms.Button()
        Me.Button_ClearDiskTypes = New System.Windows.Forms.Button()
        Me.Label_ShelfID6 = New System.Windows.Forms.Label()
        Me.Label_ShelfID5 = New System.Windows.Forms.Label()
        Me.Label_ShelfID4 = New System.Windows.Forms.Label()
        Me.Label_ShelfID3 = New System.Windows.Forms.Label()
        Me.Label_ShelfID2 = New System.Windows.Forms.Label()
        Me.Label_ShelfID1 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Slot_6 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cabinet_6 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_6 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskType_6 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Slot_5 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cabinet_5 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_5 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskType_5 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Slot_4 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cabinet_4 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_4 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskType_4 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Slot_3 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cabinet_3 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_3 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskType_3 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Slot_2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_Cabinet_2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_2 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DiskType_2 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_Slot_1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_DiskCount_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBox_DiskType_1 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox_cabinet1 = New System.Windows.Forms.TextBox()
        Me.TextBox_cabinet6 = New System.Windows.Forms.TextBox()
        Me.TextBox_cabinet5 = New System.Windows.Forms.TextBox()
        Me.TextBox_cabinet4 = New System.Windows.Forms.TextBox()
        Me.TextBox_cabinet3 = New System.Windows.Forms.TextBox()
        Me.TextBox_cabinet2 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label_InAPort = New System.Windows.Forms.Label()
        Me.Label_InBPort = New System.Windows.Forms.Label()
        Me.Label_OutBPort = New System.Windows.Forms.Label()
        Me.Label_OutAPort = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox_StackMapping = New System.Windows.Forms.GroupBox()
        Me.GroupBox_PartnerFilerInitPorts = New System.Windows.Forms.GroupBox()
        Me.GroupBox_FMC_Switch_LocationB = New System.Windows.Forms.GroupBox()
        Me.TreeViewAdv_SwitchPorts_B = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.TreeViewAdv_PartnerInitPorts = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.GroupBox_PrimaryFilerInitPorts = New System.Windows.Forms.GroupBox()
        Me.TreeViewAdv_PrimaryInitPorts = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.GroupBox_FMC_Switch_LocationA = New System.Windows.Forms.GroupBox()
        Me.TreeViewAdv_SwitchPorts_A = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel_diskstacks_In = New System.Windows.Forms.Panel()
        Me.CheckBox_TieA = New System.Windows.Forms.CheckBox()
        Me.Panel_Diskstacks_Out = New System.Windows.Forms.Panel()
        Me.CheckBox_TieBPorts = New System.Windows.Forms.CheckBox()
        Me.ListBox_StackList = New System.Windows.Forms.ListBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Stack.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown_Cabinet_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_StackLocation.SuspendLayout()
        Me.GroupBox_StackType.SuspendLayout()
        CType(Me.NumericUpDown_Slot_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cabinet_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Slot_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cabinet_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Slot_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cabinet_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Slot_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cabinet_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Slot_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Cabinet_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Slot_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DiskCount_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_StackMapping.SuspendLayout()
        Me.GroupBox_PartnerFilerInitPorts.SuspendLayout()
        Me.GroupBox_FMC_Switch_LocationB.SuspendLayout()
        CType(Me.TreeViewAdv_SwitchPorts_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeViewAdv_PartnerInitPorts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_PrimaryFilerInitPorts.SuspendLayout()
        CType(Me.TreeViewAdv_PrimaryInitPorts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_FMC_Switch_LocationA.SuspendLayout()
        CType(Me.TreeViewAdv_SwitchPorts_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel_diskstacks_In.SuspendLayout()
        Me.Panel_Diskstacks_Out.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.TextBox_RAWSpace)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboBox_Controllers)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(621, 56)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Controller(s)"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(552, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 23)
        Me.Button1.TabIndex = 56
        Me.Button1.Text = "Help"
        Me.ToolTip1.SetToolTip(Me.Button1, "Launches your default browser to a video showing how " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to use the new Disk Shelf" & _
                " user interface.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This requires an acti" & _
                "ve internet connection.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox_RAWSpace
        '
        Me.TextBox_RAWSpace.Location = New System.Drawing.Point(415, 20)
        Me.TextBox_RAWSpace.Name = "TextBox_RAWSpace"
        Me.TextBox_RAWSpace.ReadOnly = True
        Me.TextBox_RAWSpace.Size = New System.Drawing.Size(111, 20)
        Me.TextBox_RAWSpace.TabIndex = 84
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(296, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Total RAW Space:"
        '
        'ComboBox_Controllers
        '
        Me.ComboBox_Controllers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Controllers.IgnoreThemeBackground = True
        Me.ComboBox_Controllers.Location = New System.Drawing.Point(9, 20)
        Me.ComboBox_Controllers.Name = "ComboBox_Controllers"
        Me.ComboBox_Controllers.Size = New System.Drawing.Size(264, 21)
        Me.ComboBox_Controllers.Style = Syncfusion.Windows.Forms.VisualStyle.Office2007
        Me.ComboBox_Controllers.SuppressDropDownEvent = False
        Me.ComboBox_Controllers.TabIndex = 0
        '
        'GroupBox_Stack
        '
        Me.GroupBox_Stack.Controls.Add(Me.GroupBox3)
        Me.GroupBox_Stack.Controls.Add(Me.GroupBox7)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_1)
        Me.GroupBox_Stack.Controls.Add(Me.GroupBox_StackLocation)
        Me.GroupBox_Stack.Controls.Add(Me.Label_Status)
        Me.GroupBox_Stack.Controls.Add(Me.GroupBox_StackType)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf1)
        Me.GroupBox_Stack.Controls.Add(Me.Label9)
        Me.GroupBox_Stack.Controls.Add(Me.Label_1000ATA)
        Me.GroupBox_Stack.Controls.Add(Me.Label_750ATA)
        Me.GroupBox_Stack.Controls.Add(Me.Label_500ATA)
        Me.GroupBox_Stack.Controls.Add(Me.Label_450FC)
        Me.GroupBox_Stack.Controls.Add(Me.Label_300FC)
        Me.GroupBox_Stack.Controls.Add(Me.Label_144FC)
        Me.GroupBox_Stack.Controls.Add(Me.Label1)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf6)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf5)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf4)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf3)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearShelf2)
        Me.GroupBox_Stack.Controls.Add(Me.Button_AddStack)
        Me.GroupBox_Stack.Controls.Add(Me.Button_ClearDiskTypes)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID6)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID5)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID4)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID3)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID2)
        Me.GroupBox_Stack.Controls.Add(Me.Label_ShelfID1)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_6)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_6)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_6)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_6)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_5)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_5)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_5)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_5)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_4)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_4)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_4)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_4)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_3)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_3)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_3)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_3)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_2)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Cabinet_2)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_2)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_2)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_Slot_1)
        Me.GroupBox_Stack.Controls.Add(Me.NumericUpDown_DiskCount_1)
        Me.GroupBox_Stack.Controls.Add(Me.Label26)
        Me.GroupBox_Stack.Controls.Add(Me.Label27)
        Me.GroupBox_Stack.Controls.Add(Me.ComboBox_DiskType_1)
        Me.GroupBox_Stack.Controls.Add(Me.Label28)
        Me.GroupBox_Stack.Controls.Add(Me.Label29)
        Me.GroupBox_Stack.Controls.Add(Me.Label30)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet1)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet6)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet5)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet4)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet3)
        Me.GroupBox_Stack.Controls.Add(Me.TextBox_cabinet2)
        Me.GroupBox_Stack.Location = New System.Drawing.Point(3, 65)
        Me.GroupBox_Stack.Name = "GroupBox_Stack"
        Me.GroupBox_Stack.Size = New System.Drawing.Size(621, 258)
        Me.GroupBox_Stack.TabIndex = 51
        Me.GroupBox_Stack.TabStop = False
        Me.GroupBox_Stack.Text = "Disk Shelf Stack"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RB_CabinetType)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(121, 40)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cabinet Type"
        '
        'RB_CabinetType
        '
        Me.RB_CabinetType.AutoSize = True
        Me.RB_CabinetType.Checked = True
        Me.RB_CabinetType.Location = New System.Drawing.Point(6, 17)
        Me.RB_CabinetType.Name = "RB_CabinetType"
        Me.RB_CabinetType.Size = New System.Drawing.Size(100, 17)
        Me.RB_CabinetType.TabIndex = 0
        Me.RB_CabinetType.TabStop = True
        Me.RB_CabinetType.Text = "GaldaLor Cabinet"
        Me.RB_CabinetType.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Button_CabinetBottom)
        Me.GroupBox7.Controls.Add(Me.Button_CabinetTop)
        Me.GroupBox7.Controls.Add(Me.Button_Decrement_Cab)
        Me.GroupBox7.Controls.Add(Me.Button_Increment_Cab)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 108)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(121, 77)
        Me.GroupBox7.TabIndex = 56
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Cabinet Shortcut"
        '
        'Button_CabinetBottom
        '
        Me.Button_CabinetBottom.Location = New System.Drawing.Point(6, 48)
        Me.Button_CabinetBottom.Name = "Button_CabinetBottom"
        Me.Button_CabinetBottom.Size = New System.Drawing.Size(57, 23)
        Me.Button_CabinetBottom.TabIndex = 66
        Me.Button_CabinetBottom.Text = "Bottom"
        Me.Button_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.Button_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U cab" & _
                "inet.")
        Me.Button_CabinetBottom.UseVisualStyleBackColor = True
        '
        'Button_CabinetTop
        '
        Me.Button_CabinetTop.Location = New System.Drawing.Point(6, 19)
        Me.Button_CabinetTop.Name = "Button_CabinetTop"
        Me.Button_CabinetTop.Size = New System.Drawing.Size(57, 23)
        Me.Button_CabinetTop.TabIndex = 65
        Me.Button_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.Button_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabine" & _
                "t.")
        Me.Button_CabinetTop.UseVisualStyleBackColor = True
        '
        'Button_Decrement_Cab
        '
        Me.Button_Decrement_Cab.Location = New System.Drawing.Point(69, 48)
        Me.Button_Decrement_Cab.Name = "Button_Decrement_Cab"
        Me.Button_Decrement_Cab.Size = New System.Drawing.Size(43, 23)
        Me.Button_Decrement_Cab.TabIndex = 64
        Me.Button_Decrement_Cab.Text = "Cab -"
        Me.Button_Decrement_Cab.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Decrement_Cab.UseVisualStyleBackColor = True
        '
        'Button_Increment_Cab
        '
        Me.Button_Increment_Cab.Location = New System.Drawing.Point(69, 19)
        Me.Button_Increment_Cab.Name = "Button_Increment_Cab"
        Me.Button_Increment_Cab.Size = New System.Drawing.Size(43, 23)
        Me.Button_Increment_Cab.TabIndex = 26
        Me.Button_Increment_Cab.Text = "Cab +"
        Me.Button_Increment_Cab.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Cabinet_1
        '
        Me.NumericUpDown_Cabinet_1.Location = New System.Drawing.Point(476, 32)
        Me.NumericUpDown_Cabinet_1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_1.Name = "NumericUpDown_Cabinet_1"
        Me.NumericUpDown_Cabinet_1.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_1.TabIndex = 31
        Me.NumericUpDown_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox_StackLocation
        '
        Me.GroupBox_StackLocation.Controls.Add(Me.RadioButton_Location_B)
        Me.GroupBox_StackLocation.Controls.Add(Me.RadioButton_Location_A)
        Me.GroupBox_StackLocation.Location = New System.Drawing.Point(9, 190)
        Me.GroupBox_StackLocation.Name = "GroupBox_StackLocation"
        Me.GroupBox_StackLocation.Size = New System.Drawing.Size(121, 62)
        Me.GroupBox_StackLocation.TabIndex = 88
        Me.GroupBox_StackLocation.TabStop = False
        Me.GroupBox_StackLocation.Text = "Stack Location"
        Me.GroupBox_StackLocation.Visible = False
        '
        'RadioButton_Location_B
        '
        Me.RadioButton_Location_B.AutoSize = True
        Me.RadioButton_Location_B.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton_Location_B.Name = "RadioButton_Location_B"
        Me.RadioButton_Location_B.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton_Location_B.TabIndex = 1
        Me.RadioButton_Location_B.Text = "Location B"
        Me.RadioButton_Location_B.UseVisualStyleBackColor = True
        '
        'RadioButton_Location_A
        '
        Me.RadioButton_Location_A.AutoSize = True
        Me.RadioButton_Location_A.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton_Location_A.Name = "RadioButton_Location_A"
        Me.RadioButton_Location_A.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton_Location_A.TabIndex = 0
        Me.RadioButton_Location_A.Text = "Location A"
        Me.RadioButton_Location_A.UseVisualStyleBackColor = True
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(147, 216)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(434, 19)
        Me.Label_Status.TabIndex = 88
        Me.Label_Status.Text = "Status:"
        '
        'GroupBox_StackType
        '
        Me.GroupBox_StackType.Controls.Add(Me.RadioButton_ATA)
        Me.GroupBox_StackType.Controls.Add(Me.RadioButton_FC)
        Me.GroupBox_StackType.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox_StackType.Name = "GroupBox_StackType"
        Me.GroupBox_StackType.Size = New System.Drawing.Size(121, 46)
        Me.GroupBox_StackType.TabIndex = 87
        Me.GroupBox_StackType.TabStop = False
        Me.GroupBox_StackType.Text = "Stack Type"
        '
        'RadioButton_ATA
        '
        Me.RadioButton_ATA.AutoSize = True
        Me.RadioButton_ATA.Location = New System.Drawing.Point(69, 19)
        Me.RadioButton_ATA.Name = "RadioButton_ATA"
        Me.RadioButton_ATA.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton_ATA.TabIndex = 1
        Me.RadioButton_ATA.Text = "ATA"
        Me.RadioButton_ATA.UseVisualStyleBackColor = True
        '
        'RadioButton_FC
        '
        Me.RadioButton_FC.AutoSize = True
        Me.RadioButton_FC.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton_FC.Name = "RadioButton_FC"
        Me.RadioButton_FC.Size = New System.Drawing.Size(38, 17)
        Me.RadioButton_FC.TabIndex = 0
        Me.RadioButton_FC.Text = "FC"
        Me.RadioButton_FC.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf1
        '
        Me.Button_ClearShelf1.Location = New System.Drawing.Point(572, 30)
        Me.Button_ClearShelf1.Name = "Button_ClearShelf1"
        Me.Button_ClearShelf1.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf1.TabIndex = 73
        Me.Button_ClearShelf1.Text = "X"
        Me.Button_ClearShelf1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(136, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Quick Links"
        '
        'Label_1000ATA
        '
        Me.Label_1000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_1000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_1000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_1000ATA.Location = New System.Drawing.Point(156, 167)
        Me.Label_1000ATA.Name = "Label_1000ATA"
        Me.Label_1000ATA.Size = New System.Drawing.Size(102, 18)
        Me.Label_1000ATA.TabIndex = 85
        Me.Label_1000ATA.Tag = "1000ATA"
        Me.Label_1000ATA.Text = "1000 ATA"
        Me.Label_1000ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_1000ATA, "Drag onto a disk type slot or click to fill in.")
        '
        'Label_750ATA
        '
        Me.Label_750ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_750ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_750ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_750ATA.Location = New System.Drawing.Point(156, 140)
        Me.Label_750ATA.Name = "Label_750ATA"
        Me.Label_750ATA.Size = New System.Drawing.Size(102, 18)
        Me.Label_750ATA.TabIndex = 84
        Me.Label_750ATA.Tag = "750ATA"
        Me.Label_750ATA.Text = "750 ATA"
        Me.Label_750ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_750ATA, "Drag onto a disk type slot or click to fill in.")
        '
        'Label_500ATA
        '
        Me.Label_500ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_500ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_500ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_500ATA.Location = New System.Drawing.Point(156, 114)
        Me.Label_500ATA.Name = "Label_500ATA"
        Me.Label_500ATA.Size = New System.Drawing.Size(102, 18)
        Me.Label_500ATA.TabIndex = 83
        Me.Label_500ATA.Tag = "500ATA"
        Me.Label_500ATA.Text = "500 ATA"
        Me.Label_500ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_500ATA, "Drag onto a disk type slot or click to fill in.")
        '
        'Label_450FC
        '
        Me.Label_450FC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_450FC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_450FC.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_450FC.Location = New System.Drawing.Point(156, 89)
        Me.Label_450FC.Name = "Label_450FC"
        Me.Label_450FC.Size = New System.Drawing.Size(102, 18)
        Me.Label_450FC.TabIndex = 82
        Me.Label_450FC.Tag = "450FC15K"
        Me.Label_450FC.Text = "450FC 15k RPM"
        Me.Label_450FC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_450FC, "Drag onto a disk type slot or click to fill in.")
        '
        'Label_300FC
        '
        Me.Label_300FC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_300FC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_300FC.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_300FC.Location = New System.Drawing.Point(156, 62)
        Me.Label_300FC.Name = "Label_300FC"
        Me.Label_300FC.Size = New System.Drawing.Size(102, 18)
        Me.Label_300FC.TabIndex = 81
        Me.Label_300FC.Tag = "300FC15K"
        Me.Label_300FC.Text = "300FC 15k RPM"
        Me.Label_300FC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_300FC, "Drag onto a disk type slot or click to fill in.")
        '
        'Label_144FC
        '
        Me.Label_144FC.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_144FC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_144FC.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_144FC.Location = New System.Drawing.Point(156, 35)
        Me.Label_144FC.Name = "Label_144FC"
        Me.Label_144FC.Size = New System.Drawing.Size(102, 18)
        Me.Label_144FC.TabIndex = 80
        Me.Label_144FC.Tag = "144FC15K"
        Me.Label_144FC.Text = "144FC 15k RPM"
        Me.Label_144FC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_144FC, "Drag onto a disk type slot or click to fill in.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(569, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Clear"
        '
        'Button_ClearShelf6
        '
        Me.Button_ClearShelf6.Location = New System.Drawing.Point(572, 162)
        Me.Button_ClearShelf6.Name = "Button_ClearShelf6"
        Me.Button_ClearShelf6.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf6.TabIndex = 78
        Me.Button_ClearShelf6.Text = "X"
        Me.Button_ClearShelf6.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf5
        '
        Me.Button_ClearShelf5.Location = New System.Drawing.Point(572, 136)
        Me.Button_ClearShelf5.Name = "Button_ClearShelf5"
        Me.Button_ClearShelf5.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf5.TabIndex = 77
        Me.Button_ClearShelf5.Text = "X"
        Me.Button_ClearShelf5.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf4
        '
        Me.Button_ClearShelf4.Location = New System.Drawing.Point(572, 111)
        Me.Button_ClearShelf4.Name = "Button_ClearShelf4"
        Me.Button_ClearShelf4.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf4.TabIndex = 76
        Me.Button_ClearShelf4.Text = "X"
        Me.Button_ClearShelf4.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf3
        '
        Me.Button_ClearShelf3.Location = New System.Drawing.Point(572, 84)
        Me.Button_ClearShelf3.Name = "Button_ClearShelf3"
        Me.Button_ClearShelf3.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf3.TabIndex = 75
        Me.Button_ClearShelf3.Text = "X"
        Me.Button_ClearShelf3.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf2
        '
        Me.Button_ClearShelf2.Location = New System.Drawing.Point(572, 58)
        Me.Button_ClearShelf2.Name = "Button_ClearShelf2"
        Me.Button_ClearShelf2.Size = New System.Drawing.Size(22, 23)
        Me.Button_ClearShelf2.TabIndex = 74
        Me.Button_ClearShelf2.Text = "X"
        Me.Button_ClearShelf2.UseVisualStyleBackColor = True
        '
        'Button_AddStack
        '
        Me.Button_AddStack.Location = New System.Drawing.Point(506, 190)
        Me.Button_AddStack.Name = "Button_AddStack"
        Me.Button_AddStack.Size = New System.Drawing.Size(75, 23)
        Me.Button_AddStack.TabIndex = 29
        Me.Button_AddStack.Text = "Add Stack"
        Me.Button_AddStack.UseVisualStyleBackColor = True
        '
        'Button_ClearDiskTypes
        '
        Me.Button_ClearDiskTypes.Location = New System.Drawing.Point(398, 190)
        Me.Button_ClearDiskTypes.Name = "Button_ClearDiskTypes"
        Me.Button_ClearDiskTypes.Size = New System.Drawing.Size(101, 23)
        Me.Button_ClearDiskTypes.TabIndex = 65
        Me.Button_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.Button_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'Label_ShelfID6
        '
        Me.Label_ShelfID6.AutoSize = True
        Me.Label_ShelfID6.Location = New System.Drawing.Point(275, 167)
        Me.Label_ShelfID6.Name = "Label_ShelfID6"
        Me.Label_ShelfID6.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID6.TabIndex = 63
        Me.Label_ShelfID6.Text = "6"
        '
        'Label_ShelfID5
        '
        Me.Label_ShelfID5.AutoSize = True
        Me.Label_ShelfID5.Location = New System.Drawing.Point(275, 140)
        Me.Label_ShelfID5.Name = "Label_ShelfID5"
        Me.Label_ShelfID5.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID5.TabIndex = 62
        Me.Label_ShelfID5.Text = "5"
        '
        'Label_ShelfID4
        '
        Me.Label_ShelfID4.AutoSize = True
        Me.Label_ShelfID4.Location = New System.Drawing.Point(275, 115)
        Me.Label_ShelfID4.Name = "Label_ShelfID4"
        Me.Label_ShelfID4.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID4.TabIndex = 61
        Me.Label_ShelfID4.Text = "4"
        '
        'Label_ShelfID3
        '
        Me.Label_ShelfID3.AutoSize = True
        Me.Label_ShelfID3.Location = New System.Drawing.Point(275, 89)
        Me.Label_ShelfID3.Name = "Label_ShelfID3"
        Me.Label_ShelfID3.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID3.TabIndex = 60
        Me.Label_ShelfID3.Text = "3"
        '
        'Label_ShelfID2
        '
        Me.Label_ShelfID2.AutoSize = True
        Me.Label_ShelfID2.Location = New System.Drawing.Point(275, 63)
        Me.Label_ShelfID2.Name = "Label_ShelfID2"
        Me.Label_ShelfID2.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID2.TabIndex = 59
        Me.Label_ShelfID2.Text = "2"
        '
        'Label_ShelfID1
        '
        Me.Label_ShelfID1.AutoSize = True
        Me.Label_ShelfID1.Location = New System.Drawing.Point(275, 35)
        Me.Label_ShelfID1.Name = "Label_ShelfID1"
        Me.Label_ShelfID1.Size = New System.Drawing.Size(13, 13)
        Me.Label_ShelfID1.TabIndex = 58
        Me.Label_ShelfID1.Text = "1"
        '
        'NumericUpDown_Slot_6
        '
        Me.NumericUpDown_Slot_6.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_6.Location = New System.Drawing.Point(524, 164)
        Me.NumericUpDown_Slot_6.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_6.Name = "NumericUpDown_Slot_6"
        Me.NumericUpDown_Slot_6.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_6.TabIndex = 57
        Me.NumericUpDown_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_6
        '
        Me.NumericUpDown_Cabinet_6.Location = New System.Drawing.Point(476, 164)
        Me.NumericUpDown_Cabinet_6.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_6.Name = "NumericUpDown_Cabinet_6"
        Me.NumericUpDown_Cabinet_6.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_6.TabIndex = 56
        Me.NumericUpDown_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_6
        '
        Me.NumericUpDown_DiskCount_6.Location = New System.Drawing.Point(415, 164)
        Me.NumericUpDown_DiskCount_6.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_6.Name = "NumericUpDown_DiskCount_6"
        Me.NumericUpDown_DiskCount_6.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_6.TabIndex = 55
        Me.NumericUpDown_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_6.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_6
        '
        Me.ComboBox_DiskType_6.AllowDrop = True
        Me.ComboBox_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_6.FormattingEnabled = True
        Me.ComboBox_DiskType_6.Location = New System.Drawing.Point(302, 164)
        Me.ComboBox_DiskType_6.Name = "ComboBox_DiskType_6"
        Me.ComboBox_DiskType_6.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_6.TabIndex = 54
        '
        'NumericUpDown_Slot_5
        '
        Me.NumericUpDown_Slot_5.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_5.Location = New System.Drawing.Point(524, 137)
        Me.NumericUpDown_Slot_5.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_5.Name = "NumericUpDown_Slot_5"
        Me.NumericUpDown_Slot_5.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_5.TabIndex = 53
        Me.NumericUpDown_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_5
        '
        Me.NumericUpDown_Cabinet_5.Location = New System.Drawing.Point(476, 140)
        Me.NumericUpDown_Cabinet_5.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_5.Name = "NumericUpDown_Cabinet_5"
        Me.NumericUpDown_Cabinet_5.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_5.TabIndex = 52
        Me.NumericUpDown_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_5
        '
        Me.NumericUpDown_DiskCount_5.Location = New System.Drawing.Point(415, 137)
        Me.NumericUpDown_DiskCount_5.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_5.Name = "NumericUpDown_DiskCount_5"
        Me.NumericUpDown_DiskCount_5.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_5.TabIndex = 51
        Me.NumericUpDown_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_5
        '
        Me.ComboBox_DiskType_5.AllowDrop = True
        Me.ComboBox_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_5.FormattingEnabled = True
        Me.ComboBox_DiskType_5.Location = New System.Drawing.Point(302, 137)
        Me.ComboBox_DiskType_5.Name = "ComboBox_DiskType_5"
        Me.ComboBox_DiskType_5.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_5.TabIndex = 50
        '
        'NumericUpDown_Slot_4
        '
        Me.NumericUpDown_Slot_4.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_4.Location = New System.Drawing.Point(524, 112)
        Me.NumericUpDown_Slot_4.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_4.Name = "NumericUpDown_Slot_4"
        Me.NumericUpDown_Slot_4.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_4.TabIndex = 49
        Me.NumericUpDown_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_4
        '
        Me.NumericUpDown_Cabinet_4.Location = New System.Drawing.Point(476, 112)
        Me.NumericUpDown_Cabinet_4.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_4.Name = "NumericUpDown_Cabinet_4"
        Me.NumericUpDown_Cabinet_4.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_4.TabIndex = 48
        Me.NumericUpDown_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_4
        '
        Me.NumericUpDown_DiskCount_4.Location = New System.Drawing.Point(415, 112)
        Me.NumericUpDown_DiskCount_4.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_4.Name = "NumericUpDown_DiskCount_4"
        Me.NumericUpDown_DiskCount_4.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_4.TabIndex = 47
        Me.NumericUpDown_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_4.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_4
        '
        Me.ComboBox_DiskType_4.AllowDrop = True
        Me.ComboBox_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_4.FormattingEnabled = True
        Me.ComboBox_DiskType_4.Location = New System.Drawing.Point(302, 112)
        Me.ComboBox_DiskType_4.Name = "ComboBox_DiskType_4"
        Me.ComboBox_DiskType_4.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_4.TabIndex = 46
        '
        'NumericUpDown_Slot_3
        '
        Me.NumericUpDown_Slot_3.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_3.Location = New System.Drawing.Point(524, 86)
        Me.NumericUpDown_Slot_3.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_3.Name = "NumericUpDown_Slot_3"
        Me.NumericUpDown_Slot_3.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_3.TabIndex = 45
        Me.NumericUpDown_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_3
        '
        Me.NumericUpDown_Cabinet_3.Location = New System.Drawing.Point(476, 86)
        Me.NumericUpDown_Cabinet_3.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_3.Name = "NumericUpDown_Cabinet_3"
        Me.NumericUpDown_Cabinet_3.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_3.TabIndex = 44
        Me.NumericUpDown_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_3
        '
        Me.NumericUpDown_DiskCount_3.Location = New System.Drawing.Point(415, 86)
        Me.NumericUpDown_DiskCount_3.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_3.Name = "NumericUpDown_DiskCount_3"
        Me.NumericUpDown_DiskCount_3.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_3.TabIndex = 43
        Me.NumericUpDown_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_3.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_3
        '
        Me.ComboBox_DiskType_3.AllowDrop = True
        Me.ComboBox_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_3.FormattingEnabled = True
        Me.ComboBox_DiskType_3.Location = New System.Drawing.Point(302, 86)
        Me.ComboBox_DiskType_3.Name = "ComboBox_DiskType_3"
        Me.ComboBox_DiskType_3.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_3.TabIndex = 42
        '
        'NumericUpDown_Slot_2
        '
        Me.NumericUpDown_Slot_2.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_2.Location = New System.Drawing.Point(524, 60)
        Me.NumericUpDown_Slot_2.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_2.Name = "NumericUpDown_Slot_2"
        Me.NumericUpDown_Slot_2.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_2.TabIndex = 41
        Me.NumericUpDown_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_2
        '
        Me.NumericUpDown_Cabinet_2.Location = New System.Drawing.Point(476, 60)
        Me.NumericUpDown_Cabinet_2.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_2.Name = "NumericUpDown_Cabinet_2"
        Me.NumericUpDown_Cabinet_2.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Cabinet_2.TabIndex = 40
        Me.NumericUpDown_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_2
        '
        Me.NumericUpDown_DiskCount_2.Location = New System.Drawing.Point(415, 60)
        Me.NumericUpDown_DiskCount_2.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_2.Name = "NumericUpDown_DiskCount_2"
        Me.NumericUpDown_DiskCount_2.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_2.TabIndex = 39
        Me.NumericUpDown_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_2.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_2
        '
        Me.ComboBox_DiskType_2.AllowDrop = True
        Me.ComboBox_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_2.FormattingEnabled = True
        Me.ComboBox_DiskType_2.Location = New System.Drawing.Point(302, 60)
        Me.ComboBox_DiskType_2.Name = "ComboBox_DiskType_2"
        Me.ComboBox_DiskType_2.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_2.TabIndex = 38
        '
        'NumericUpDown_Slot_1
        '
        Me.NumericUpDown_Slot_1.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_1.Location = New System.Drawing.Point(524, 32)
        Me.NumericUpDown_Slot_1.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_1.Name = "NumericUpDown_Slot_1"
        Me.NumericUpDown_Slot_1.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_Slot_1.TabIndex = 32
        Me.NumericUpDown_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DiskCount_1
        '
        Me.NumericUpDown_DiskCount_1.Location = New System.Drawing.Point(415, 32)
        Me.NumericUpDown_DiskCount_1.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_1.Name = "NumericUpDown_DiskCount_1"
        Me.NumericUpDown_DiskCount_1.Size = New System.Drawing.Size(42, 20)
        Me.NumericUpDown_DiskCount_1.TabIndex = 30
        Me.NumericUpDown_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_1.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(251, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 13)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Shelf ID"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(529, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 13)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Slot"
        '
        'ComboBox_DiskType_1
        '
        Me.ComboBox_DiskType_1.AllowDrop = True
        Me.ComboBox_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_1.FormattingEnabled = True
        Me.ComboBox_DiskType_1.Location = New System.Drawing.Point(302, 32)
        Me.ComboBox_DiskType_1.Name = "ComboBox_DiskType_1"
        Me.ComboBox_DiskType_1.Size = New System.Drawing.Size(107, 21)
        Me.ComboBox_DiskType_1.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(302, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Disk Type"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(473, 16)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 13)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Cabinet"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(415, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(35, 26)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'TextBox_cabinet1
        '
        Me.TextBox_cabinet1.Location = New System.Drawing.Point(464, 32)
        Me.TextBox_cabinet1.Name = "TextBox_cabinet1"
        Me.TextBox_cabinet1.Size = New System.Drawing.Size(54, 20)
        Me.TextBox_cabinet1.TabIndex = 90
        Me.TextBox_cabinet1.Text = "1"
        Me.TextBox_cabinet1.Visible = False
        '
        'TextBox_cabinet6
        '
        Me.TextBox_cabinet6.Location = New System.Drawing.Point(462, 165)
        Me.TextBox_cabinet6.Name = "TextBox_cabinet6"
        Me.TextBox_cabinet6.Size = New System.Drawing.Size(56, 20)
        Me.TextBox_cabinet6.TabIndex = 95
        Me.TextBox_cabinet6.Text = "1"
        Me.TextBox_cabinet6.Visible = False
        '
        'TextBox_cabinet5
        '
        Me.TextBox_cabinet5.Location = New System.Drawing.Point(463, 139)
        Me.TextBox_cabinet5.Name = "TextBox_cabinet5"
        Me.TextBox_cabinet5.Size = New System.Drawing.Size(54, 20)
        Me.TextBox_cabinet5.TabIndex = 94
        Me.TextBox_cabinet5.Text = "1"
        Me.TextBox_cabinet5.Visible = False
        '
        'TextBox_cabinet4
        '
        Me.TextBox_cabinet4.Location = New System.Drawing.Point(464, 111)
        Me.TextBox_cabinet4.Name = "TextBox_cabinet4"
        Me.TextBox_cabinet4.Size = New System.Drawing.Size(54, 20)
        Me.TextBox_cabinet4.TabIndex = 93
        Me.TextBox_cabinet4.Text = "1"
        Me.TextBox_cabinet4.Visible = False
        '
        'TextBox_cabinet3
        '
        Me.TextBox_cabinet3.Location = New System.Drawing.Point(464, 87)
        Me.TextBox_cabinet3.Name = "TextBox_cabinet3"
        Me.TextBox_cabinet3.Size = New System.Drawing.Size(54, 20)
        Me.TextBox_cabinet3.TabIndex = 92
        Me.TextBox_cabinet3.Text = "1"
        Me.TextBox_cabinet3.Visible = False
        '
        'TextBox_cabinet2
        '
        Me.TextBox_cabinet2.Location = New System.Drawing.Point(465, 60)
        Me.TextBox_cabinet2.Name = "TextBox_cabinet2"
        Me.TextBox_cabinet2.Size = New System.Drawing.Size(52, 20)
        Me.TextBox_cabinet2.TabIndex = 91
        Me.TextBox_cabinet2.Text = "1"
        Me.TextBox_cabinet2.Visible = False
        '
        'Label_InAPort
        '
        Me.Label_InAPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_InAPort.Enabled = False
        Me.Label_InAPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_InAPort.Location = New System.Drawing.Point(0, 3)
        Me.Label_InAPort.Name = "Label_InAPort"
        Me.Label_InAPort.Size = New System.Drawing.Size(42, 18)
        Me.Label_InAPort.TabIndex = 87
        Me.Label_InAPort.Tag = "In A"
        Me.Label_InAPort.Text = "In A"
        Me.Label_InAPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_InAPort, "Drag onto an initiator port")
        '
        'Label_InBPort
        '
        Me.Label_InBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_InBPort.Enabled = False
        Me.Label_InBPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_InBPort.Location = New System.Drawing.Point(148, 3)
        Me.Label_InBPort.Name = "Label_InBPort"
        Me.Label_InBPort.Size = New System.Drawing.Size(42, 18)
        Me.Label_InBPort.TabIndex = 88
        Me.Label_InBPort.Tag = "In B"
        Me.Label_InBPort.Text = "In B"
        Me.Label_InBPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_InBPort, "Drag onto an initiator port")
        '
        'Label_OutBPort
        '
        Me.Label_OutBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_OutBPort.Enabled = False
        Me.Label_OutBPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_OutBPort.Location = New System.Drawing.Point(3, 5)
        Me.Label_OutBPort.Name = "Label_OutBPort"
        Me.Label_OutBPort.Size = New System.Drawing.Size(42, 18)
        Me.Label_OutBPort.TabIndex = 89
        Me.Label_OutBPort.Tag = "Out B"
        Me.Label_OutBPort.Text = "Out B"
        Me.Label_OutBPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_OutBPort, "Drag onto an initiator port")
        '
        'Label_OutAPort
        '
        Me.Label_OutAPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_OutAPort.Enabled = False
        Me.Label_OutAPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_OutAPort.Location = New System.Drawing.Point(153, 5)
        Me.Label_OutAPort.Name = "Label_OutAPort"
        Me.Label_OutAPort.Size = New System.Drawing.Size(42, 18)
        Me.Label_OutAPort.TabIndex = 90
        Me.Label_OutAPort.Tag = "Out A"
        Me.Label_OutAPort.Text = "Out A"
        Me.Label_OutAPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_OutAPort, "Drag onto an initiator port")
        '
        'Label7
        '
        Me.Label7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label7.Location = New System.Drawing.Point(52, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 13)
        Me.Label7.TabIndex = 92
        Me.Label7.Tag = "In A"
        Me.Label7.Text = "___"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Drag onto an initiator port")
        '
        'Label8
        '
        Me.Label8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label8.Location = New System.Drawing.Point(116, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 93
        Me.Label8.Tag = "In A"
        Me.Label8.Text = "___"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Drag onto an initiator port")
        '
        'Label10
        '
        Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label10.Location = New System.Drawing.Point(122, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 96
        Me.Label10.Tag = "In A"
        Me.Label10.Text = "___"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Drag onto an initiator port")
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label11.Location = New System.Drawing.Point(58, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Tag = "In A"
        Me.Label11.Text = "___"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Drag onto an initiator port")
        '
        'GroupBox_StackMapping
        '
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox_PartnerFilerInitPorts)
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox_PrimaryFilerInitPorts)
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox2)
        Me.GroupBox_StackMapping.Location = New System.Drawing.Point(3, 329)
        Me.GroupBox_StackMapping.Name = "GroupBox_StackMapping"
        Me.GroupBox_StackMapping.Size = New System.Drawing.Size(621, 270)
        Me.GroupBox_StackMapping.TabIndex = 52
        Me.GroupBox_StackMapping.TabStop = False
        Me.GroupBox_StackMapping.Text = "Disk Stack Port Mapping"
        '
        'GroupBox_PartnerFilerInitPorts
        '
        Me.GroupBox_PartnerFilerInitPorts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_PartnerFilerInitPorts.Controls.Add(Me.GroupBox_FMC_Switch_LocationB)
        Me.GroupBox_PartnerFilerInitPorts.Controls.Add(Me.TreeViewAdv_PartnerInitPorts)
        Me.GroupBox_PartnerFilerInitPorts.Location = New System.Drawing.Point(411, 19)
        Me.GroupBox_PartnerFilerInitPorts.Name = "GroupBox_PartnerFilerInitPorts"
        Me.GroupBox_PartnerFilerInitPorts.Size = New System.Drawing.Size(185, 245)
        Me.GroupBox_PartnerFilerInitPorts.TabIndex = 55
        Me.GroupBox_PartnerFilerInitPorts.TabStop = False
        Me.GroupBox_PartnerFilerInitPorts.Text = "Partner Filer Initiator Ports"
        '
        'GroupBox_FMC_Switch_LocationB
        '
        Me.GroupBox_FMC_Switch_LocationB.Controls.Add(Me.TreeViewAdv_SwitchPorts_B)
        Me.GroupBox_FMC_Switch_LocationB.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_FMC_Switch_LocationB.Name = "GroupBox_FMC_Switch_LocationB"
        Me.GroupBox_FMC_Switch_LocationB.Size = New System.Drawing.Size(185, 245)
        Me.GroupBox_FMC_Switch_LocationB.TabIndex = 56
        Me.GroupBox_FMC_Switch_LocationB.TabStop = False
        Me.GroupBox_FMC_Switch_LocationB.Text = "Switch - Location B"
        Me.GroupBox_FMC_Switch_LocationB.Visible = False
        '
        'TreeViewAdv_SwitchPorts_B
        '
        Me.TreeViewAdv_SwitchPorts_B.AllowDrop = True
        TreeNodeAdvStyleInfo4.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_SwitchPorts_B.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo4)})
        Me.TreeViewAdv_SwitchPorts_B.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_SwitchPorts_B.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewAdv_SwitchPorts_B.Name = "TreeViewAdv_SwitchPorts_B"
        Me.TreeViewAdv_SwitchPorts_B.Size = New System.Drawing.Size(179, 226)
        Me.TreeViewAdv_SwitchPorts_B.TabIndex = 100
        '
        '
        '
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Text = "toolTip"
        '
        'TreeViewAdv_PartnerInitPorts
        '
        Me.TreeViewAdv_PartnerInitPorts.AllowDrop = True
        TreeNodeAdvStyleInfo5.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_PartnerInitPorts.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo5)})
        Me.TreeViewAdv_PartnerInitPorts.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_PartnerInitPorts.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewAdv_PartnerInitPorts.Name = "TreeViewAdv_PartnerInitPorts"
        Me.TreeViewAdv_PartnerInitPorts.Size = New System.Drawing.Size(179, 226)
        Me.TreeViewAdv_PartnerInitPorts.TabIndex = 57
        Me.TreeViewAdv_PartnerInitPorts.Text = "TreeViewAdv1"
        '
        '
        '
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Text = "toolTip"
        '
        'GroupBox_PrimaryFilerInitPorts
        '
        Me.GroupBox_PrimaryFilerInitPorts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_PrimaryFilerInitPorts.Controls.Add(Me.TreeViewAdv_PrimaryInitPorts)
        Me.GroupBox_PrimaryFilerInitPorts.Controls.Add(Me.GroupBox_FMC_Switch_LocationA)
        Me.GroupBox_PrimaryFilerInitPorts.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox_PrimaryFilerInitPorts.Name = "GroupBox_PrimaryFilerInitPorts"
        Me.GroupBox_PrimaryFilerInitPorts.Size = New System.Drawing.Size(185, 245)
        Me.GroupBox_PrimaryFilerInitPorts.TabIndex = 54
        Me.GroupBox_PrimaryFilerInitPorts.TabStop = False
        Me.GroupBox_PrimaryFilerInitPorts.Text = "Primary Filer Initiator Ports"
        '
        'TreeViewAdv_PrimaryInitPorts
        '
        Me.TreeViewAdv_PrimaryInitPorts.AllowDrop = True
        TreeNodeAdvStyleInfo6.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_PrimaryInitPorts.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo6)})
        Me.TreeViewAdv_PrimaryInitPorts.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_PrimaryInitPorts.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewAdv_PrimaryInitPorts.Name = "TreeViewAdv_PrimaryInitPorts"
        Me.TreeViewAdv_PrimaryInitPorts.Size = New System.Drawing.Size(179, 226)
        Me.TreeViewAdv_PrimaryInitPorts.TabIndex = 56
        Me.TreeViewAdv_PrimaryInitPorts.Text = "TreeViewAdv1"
        '
        '
        '
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Text = "toolTip"
        '
        'GroupBox_FMC_Switch_LocationA
        '
        Me.GroupBox_FMC_Switch_LocationA.Controls.Add(Me.TreeViewAdv_SwitchPorts_A)
        Me.GroupBox_FMC_Switch_LocationA.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_FMC_Switch_LocationA.Name = "GroupBox_FMC_Switch_LocationA"
        Me.GroupBox_FMC_Switch_LocationA.Size = New System.Drawing.Size(185, 245)
        Me.GroupBox_FMC_Switch_LocationA.TabIndex = 55
        Me.GroupBox_FMC_Switch_LocationA.TabStop = False
        Me.GroupBox_FMC_Switch_LocationA.Text = "Switch - Location A"
        Me.GroupBox_FMC_Switch_LocationA.Visible = False
        '
        'TreeViewAdv_SwitchPorts_A
        '
        Me.TreeViewAdv_SwitchPorts_A.AllowDrop = True
        TreeNodeAdvStyleInfo7.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_SwitchPorts_A.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo7)})
        Me.TreeViewAdv_SwitchPorts_A.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_SwitchPorts_A.Location = New System.Drawing.Point(3, 16)
        Me.TreeViewAdv_SwitchPorts_A.Name = "TreeViewAdv_SwitchPorts_A"
        Me.TreeViewAdv_SwitchPorts_A.Size = New System.Drawing.Size(179, 226)
        Me.TreeViewAdv_SwitchPorts_A.TabIndex = 99
        '
        '
        '
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Text = "toolTip"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel_diskstacks_In)
        Me.GroupBox2.Controls.Add(Me.Panel_Diskstacks_Out)
        Me.GroupBox2.Controls.Add(Me.ListBox_StackList)
        Me.GroupBox2.Location = New System.Drawing.Point(197, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 245)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Disk Stacks"
        '
        'Panel_diskstacks_In
        '
        Me.Panel_diskstacks_In.Controls.Add(Me.Label_InAPort)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label_InBPort)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label8)
        Me.Panel_diskstacks_In.Controls.Add(Me.CheckBox_TieA)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label7)
        Me.Panel_diskstacks_In.Location = New System.Drawing.Point(9, 16)
        Me.Panel_diskstacks_In.Name = "Panel_diskstacks_In"
        Me.Panel_diskstacks_In.Size = New System.Drawing.Size(192, 21)
        Me.Panel_diskstacks_In.TabIndex = 99
        '
        'CheckBox_TieA
        '
        Me.CheckBox_TieA.AutoSize = True
        Me.CheckBox_TieA.Location = New System.Drawing.Point(89, 4)
        Me.CheckBox_TieA.Name = "CheckBox_TieA"
        Me.CheckBox_TieA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_TieA.TabIndex = 91
        Me.CheckBox_TieA.UseVisualStyleBackColor = True
        '
        'Panel_Diskstacks_Out
        '
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label11)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label10)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label_OutBPort)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label_OutAPort)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.CheckBox_TieBPorts)
        Me.Panel_Diskstacks_Out.Location = New System.Drawing.Point(6, 200)
        Me.Panel_Diskstacks_Out.Name = "Panel_Diskstacks_Out"
        Me.Panel_Diskstacks_Out.Size = New System.Drawing.Size(196, 29)
        Me.Panel_Diskstacks_Out.TabIndex = 98
        '
        'CheckBox_TieBPorts
        '
        Me.CheckBox_TieBPorts.AutoSize = True
        Me.CheckBox_TieBPorts.Location = New System.Drawing.Point(89, 6)
        Me.CheckBox_TieBPorts.Name = "CheckBox_TieBPorts"
        Me.CheckBox_TieBPorts.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_TieBPorts.TabIndex = 94
        Me.CheckBox_TieBPorts.UseVisualStyleBackColor = True
        '
        'ListBox_StackList
        '
        Me.ListBox_StackList.FormattingEnabled = True
        Me.ListBox_StackList.Location = New System.Drawing.Point(12, 47)
        Me.ListBox_StackList.Name = "ListBox_StackList"
        Me.ListBox_StackList.Size = New System.Drawing.Size(190, 147)
        Me.ListBox_StackList.TabIndex = 2
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ErrorProvider2
        '
        Me.ErrorProvider2.ContainerControl = Me
        '
        'UserControl_DiskShelves_v2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_StackMapping)
        Me.Controls.Add(Me.GroupBox_Stack)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UserControl_DiskShelves_v2"
        Me.Size = New System.Drawing.Size(897, 619)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ComboBox_Controllers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Stack.ResumeLayout(False)
        Me.GroupBox_Stack.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.NumericUpDown_Cabinet_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_StackLocation.ResumeLayout(False)
        Me.GroupBox_StackLocation.PerformLayout()
        Me.GroupBox_StackType.ResumeLayout(False)
        Me.GroupBox_StackType.PerformLayout()
        CType(Me.NumericUpDown_Slot_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cabinet_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Slot_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cabinet_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Slot_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cabinet_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Slot_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cabinet_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Slot_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Cabinet_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Slot_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DiskCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_StackMapping.ResumeLayout(False)
        Me.GroupBox_PartnerFilerInitPorts.ResumeLayout(False)
        Me.GroupBox_FMC_Switch_LocationB.ResumeLayout(False)
        CType(Me.TreeViewAdv_SwitchPorts_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeViewAdv_PartnerInitPorts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_PrimaryFilerInitPorts.ResumeLayout(False)
        CType(Me.TreeViewAdv_PrimaryInitPorts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_FMC_Switch_LocationA.ResumeLayout(False)
        CType(Me.TreeViewAdv_SwitchPorts_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel_diskstacks_In.ResumeLayout(False)
        Me.Panel_diskstacks_In.PerformLayout()
        Me.Panel_Diskstacks_Out.ResumeLayout(False)
        Me.Panel_Diskstacks_Out.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
