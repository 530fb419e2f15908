Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        '
        'NumericUpDown_DS4243_Cabinet_3
        '
        Me.NumericUpDown_DS4243_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_3
        '


        Me.NumericUpDown_DS4243_DiskCount_3.Location = New System.Drawing.Point(484, 99)
        Me.NumericUpDown_DS4243_DiskCount_3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_3.Name = "NumericUpDown_DS4243_DiskCount_3"
        Me.NumericUpDown_DS4243_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_3.TabIndex = 43
        Me.NumericUpDown_DS4243_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_3.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_3
        '
        Me.ComboBox_DS4243_DiskType_3.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_3.FormattingEnabled = True

        Me.ComboBox_DS4243_DiskType_3.Location = New System.Drawing.Point(352, 99)
        Me.ComboBox_DS4243_DiskType_3.Name = "ComboBox_DS4243_DiskType_3"
        Me.ComboBox_DS4243_DiskType_3.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_3.TabIndex = 42
        '
        'NumericUpDown_DS4243_Slot_2
        '
        Me.NumericUpDown_DS4243_Slot_2.Increment = New Decimal(New Integer() {4, 0, 0, 0})


        Me.NumericUpDown_DS4243_Slot_2.Location = New System.Drawing.Point(611, 70)
        Me.NumericUpDown_DS4243_Slot_2.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_2.Name = "NumericUpDown_DS4243_Slot_2"
        Me.NumericUpDown_DS4243_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_2.TabIndex = 41
        Me.NumericUpDown_DS4243_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_2
        '
        Me.NumericUpDown_DS4243_Cabinet_2.Location = New System.Drawing.Point(555, 70)
        Me.NumericUpDown_DS4243_Cabinet_2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_2.Name = "NumericUpDown_DS4243_Cabinet_2"
        Me.NumericUpDown_DS4243_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_2.TabIndex = 40
        Me.NumericUpDown_DS4243_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_2
        '
        Me.NumericUpDown_DS4243_DiskCount_2.Location = New System.Drawing.Point(484, 70)
        Me.NumericUpDown_DS4243_DiskCount_2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_2.Name = "NumericUpDown_DS4243_DiskCount_2"
        Me.NumericUpDown_DS4243_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_2.TabIndex = 39
        Me.NumericUpDown_DS4243_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_2.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_2
        '
        Me.ComboBox_DS4243_DiskType_2.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_2.FormattingEnabled = True

        Me.ComboBox_DS4243_DiskType_2.Location = New System.Drawing.Point(352, 70)
        Me.ComboBox_DS4243_DiskType_2.Name = "ComboBox_DS4243_DiskType_2"
        Me.ComboBox_DS4243_DiskType_2.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_2.TabIndex = 38
        '
        'NumericUpDown_DS4243_Slot_1
        '
        Me.NumericUpDown_DS4243_Slot_1.Increment = New Decimal(New Integer() {4, 0, 0, 0})


        Me.NumericUpDown_DS4243_Slot_1.Location = New System.Drawing.Point(611, 39)
        Me.NumericUpDown_DS4243_Slot_1.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_1.Name = "NumericUpDown_DS4243_Slot_1"
        Me.NumericUpDown_DS4243_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_1.TabIndex = 32
        Me.NumericUpDown_DS4243_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_DiskCount_1
        '
        Me.NumericUpDown_DS4243_DiskCount_1.Location = New System.Drawing.Point(484, 39)
        Me.NumericUpDown_DS4243_DiskCount_1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_1.Name = "NumericUpDown_DS4243_DiskCount_1"
        Me.NumericUpDown_DS4243_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_1.TabIndex = 30
        Me.NumericUpDown_DS4243_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_1.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True

        Me.Label23.Location = New System.Drawing.Point(293, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 16)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "Shelf ID"
        '
        'Label24
        '
        Me.Label24.AutoSize = True

        Me.Label24.Location = New System.Drawing.Point(617, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 16)
        Me.Label24.TabIndex = 24
        Me.Label24.Text = "Slot"
        '
        'ComboBox_DS4243_DiskType_1
        '
        Me.ComboBox_DS4243_DiskType_1.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_1.FormattingEnabled = True

        Me.ComboBox_DS4243_DiskType_1.Location = New System.Drawing.Point(352, 39)
        Me.ComboBox_DS4243_DiskType_1.Name = "ComboBox_DS4243_DiskType_1"
        Me.ComboBox_DS4243_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_1.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True

        Me.Label25.Location = New System.Drawing.Point(352, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 16)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Disk Type"
        '
        'Label31
        '
        Me.Label31.AutoSize = True

        Me.Label31.Location = New System.Drawing.Point(552, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 16)
        Me.Label31.TabIndex = 22
        Me.Label31.Text = "Cabinet"
        '
        'Label32
        '
        Me.Label32.AutoSize = True

        Me.Label32.Location = New System.Drawing.Point(484, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(42, 32)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'TextBox_DS4243_cabinet1
        '
        Me.TextBox_DS4243_cabinet1.Location = New System.Drawing.Point(541, 39)
        Me.TextBox_DS4243_cabinet1.Name = "TextBox_DS4243_cabinet1"
        Me.TextBox_DS4243_cabinet1.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS4243_cabinet1.TabIndex = 90
        Me.TextBox_DS4243_cabinet1.Text = "1"
        Me.TextBox_DS4243_cabinet1.Visible = False
        '
        'TextBox_DS4243_cabinet6
        '
        Me.TextBox_DS4243_cabinet6.Location = New System.Drawing.Point(539, 186)
        Me.TextBox_DS4243_cabinet6.Name = "TextBox_DS4243_cabinet6"
        Me.TextBox_DS4243_cabinet6.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS4243_cabinet6.TabIndex = 95
        Me.TextBox_DS4243_cabinet6.Text = "1"
        Me.TextBox_DS4243_cabinet6.Visible = False
        '
        'TextBox_DS4243_cabinet5
        '
        Me.TextBox_DS4243_cabinet5.Location = New System.Drawing.Point(540, 157)
        Me.TextBox_DS4243_cabinet5.Name = "TextBox_DS4243_cabinet5"
        Me.TextBox_DS4243_cabinet5.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS4243_cabinet5.TabIndex = 94
        Me.TextBox_DS4243_cabinet5.Text = "1"
        Me.TextBox_DS4243_cabinet5.Visible = False
        '
        'TextBox_DS4243_cabinet4
        '
        Me.TextBox_DS4243_cabinet4.Location = New System.Drawing.Point(541, 125)
        Me.TextBox_DS4243_cabinet4.Name = "TextBox_DS4243_cabinet4"
        Me.TextBox_DS4243_cabinet4.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS4243_cabinet4.TabIndex = 93
        Me.TextBox_DS4243_cabinet4.Text = "1"
        Me.TextBox_DS4243_cabinet4.Visible = False
        '
        'TextBox_DS4243_cabinet3
        '
        Me.TextBox_DS4243_cabinet3.Location = New System.Drawing.Point(541, 100)
        Me.TextBox_DS4243_cabinet3.Name = "TextBox_DS4243_cabinet3"
        Me.TextBox_DS4243_cabinet3.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS4243_cabinet3.TabIndex = 92
        Me.TextBox_DS4243_cabinet3.Text = "1"
        Me.TextBox_DS4243_cabinet3.Visible = False
        '
        'TextBox_DS4243_cabinet2
        '
        Me.TextBox_DS4243_cabinet2.Location = New System.Drawing.Point(542, 70)
        Me.TextBox_DS4243_cabinet2.Name = "TextBox_DS4243_cabinet2"
        Me.TextBox_DS4243_cabinet2.Size = New System.Drawing.Size(60, 22)
        Me.TextBox_DS4243_cabinet2.TabIndex = 91
        Me.TextBox_DS4243_cabinet2.Text = "1"
        Me.TextBox_DS4243_cabinet2.Visible = False
        '
        'TabPageAdv_DS2246
        '
        Me.TabPageAdv_DS2246.Controls.Add(Me.GroupBox_DS2246)
        Me.TabPageAdv_DS2246.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_DS2246.Name = "TabPageAdv_DS2246"
        Me.TabPageAdv_DS2246.Size = New System.Drawing.Size(745, 459)
        Me.TabPageAdv_DS2246.TabIndex = 2
        Me.TabPageAdv_DS2246.Text = "DS2246"
        Me.TabPageAdv_DS2246.ThemesEnabled = False
        '
        'GroupBox_DS2246
        '
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_AssignShelfId)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_10)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_9)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_8)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_7)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_6)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_5)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_4)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_3)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_2)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_ShelfId_1)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf10)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID10)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_10)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_10)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_10)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_10)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet10)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf9)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID9)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_9)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_9)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_9)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_9)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet9)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf8)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID8)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_8)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_8)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_8)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_8)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet8)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf7)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID7)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_7)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_7)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_7)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_7)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet7)
        Me.GroupBox_DS2246.Controls.Add(Me.GroupBox_DS2246_CabinetType)
        Me.GroupBox_DS2246.Controls.Add(Me.GroupBox9)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_1)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_Status)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf1)
        Me.GroupBox_DS2246.Controls.Add(Me.Label14)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_450SAS)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_600SAS)
        Me.GroupBox_DS2246.Controls.Add(Me.Label20)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf6)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf5)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf4)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf3)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearShelf2)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_AddStack)
        Me.GroupBox_DS2246.Controls.Add(Me.Button_DS2246_ClearDiskTypes)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID6)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID5)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID4)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID3)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID2)
        Me.GroupBox_DS2246.Controls.Add(Me.Label_DS2246_ShelfID1)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_6)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_6)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_6)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_6)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_5)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_5)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_5)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_5)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_4)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_4)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_4)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_4)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_3)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_3)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_3)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_3)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_2)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Cabinet_2)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_2)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_2)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_Slot_1)
        Me.GroupBox_DS2246.Controls.Add(Me.NumericUpDown_DS2246_DiskCount_1)
        Me.GroupBox_DS2246.Controls.Add(Me.Label37)
        Me.GroupBox_DS2246.Controls.Add(Me.Label38)
        Me.GroupBox_DS2246.Controls.Add(Me.ComboBox_DS2246_DiskType_1)
        Me.GroupBox_DS2246.Controls.Add(Me.Label39)
        Me.GroupBox_DS2246.Controls.Add(Me.Label40)
        Me.GroupBox_DS2246.Controls.Add(Me.Label41)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet1)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet6)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet5)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet4)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet3)
        Me.GroupBox_DS2246.Controls.Add(Me.TextBox_DS2246_cabinet2)
        Me.GroupBox_DS2246.Location = New System.Drawing.Point(5, 4)
        Me.GroupBox_DS2246.Name = "GroupBox_DS2246"
        Me.GroupBox_DS2246.Size = New System.Drawing.Size(724, 403)
        Me.GroupBox_DS2246.TabIndex = 53
        Me.GroupBox_DS2246.TabStop = False
        Me.GroupBox_DS2246.Text = "Disk Shelf Stack"
        '
        'Button_DS2246_AssignShelfId
        '
        Me.Button_DS2246_AssignShelfId.Location = New System.Drawing.Point(19, 288)
        Me.Button_DS2246_AssignShelfId.Name = "Button_DS2246_AssignShelfId"
        Me.Button_DS2246_AssignShelfId.Size = New System.Drawing.Size(119, 29)
        Me.Button_DS2246_AssignShelfId.TabIndex = 134
        Me.Button_DS2246_AssignShelfId.Text = "Assign ShelfId"
        Me.Button_DS2246_AssignShelfId.UseVisualStyleBackColor = True
        '
        'NumericUpDown_DS2246_ShelfId_10
        '
        Me.NumericUpDown_DS2246_ShelfId_10.Location = New System.Drawing.Point(297, 301)
        Me.NumericUpDown_DS2246_ShelfId_10.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_10.Name = "NumericUpDown_DS2246_ShelfId_10"
        Me.NumericUpDown_DS2246_ShelfId_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_10.TabIndex = 133
        Me.NumericUpDown_DS2246_ShelfId_10.Value = New Decimal(New Integer() {19, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_9
        '
        Me.NumericUpDown_DS2246_ShelfId_9.Location = New System.Drawing.Point(297, 273)
        Me.NumericUpDown_DS2246_ShelfId_9.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_9.Name = "NumericUpDown_DS2246_ShelfId_9"
        Me.NumericUpDown_DS2246_ShelfId_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_9.TabIndex = 132
        Me.NumericUpDown_DS2246_ShelfId_9.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_8
        '
        Me.NumericUpDown_DS2246_ShelfId_8.Location = New System.Drawing.Point(297, 244)
        Me.NumericUpDown_DS2246_ShelfId_8.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_8.Name = "NumericUpDown_DS2246_ShelfId_8"
        Me.NumericUpDown_DS2246_ShelfId_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_8.TabIndex = 131
        Me.NumericUpDown_DS2246_ShelfId_8.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_7
        '
        Me.NumericUpDown_DS2246_ShelfId_7.Location = New System.Drawing.Point(297, 214)
        Me.NumericUpDown_DS2246_ShelfId_7.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_7.Name = "NumericUpDown_DS2246_ShelfId_7"
        Me.NumericUpDown_DS2246_ShelfId_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_7.TabIndex = 130
        Me.NumericUpDown_DS2246_ShelfId_7.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_6
        '
        Me.NumericUpDown_DS2246_ShelfId_6.Location = New System.Drawing.Point(297, 185)
        Me.NumericUpDown_DS2246_ShelfId_6.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_6.Name = "NumericUpDown_DS2246_ShelfId_6"
        Me.NumericUpDown_DS2246_ShelfId_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_6.TabIndex = 129
        Me.NumericUpDown_DS2246_ShelfId_6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_5
        '
        Me.NumericUpDown_DS2246_ShelfId_5.Location = New System.Drawing.Point(297, 155)
        Me.NumericUpDown_DS2246_ShelfId_5.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_5.Name = "NumericUpDown_DS2246_ShelfId_5"
        Me.NumericUpDown_DS2246_ShelfId_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_5.TabIndex = 128
        Me.NumericUpDown_DS2246_ShelfId_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_4
        '
        Me.NumericUpDown_DS2246_ShelfId_4.Location = New System.Drawing.Point(297, 126)
        Me.NumericUpDown_DS2246_ShelfId_4.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_4.Name = "NumericUpDown_DS2246_ShelfId_4"
        Me.NumericUpDown_DS2246_ShelfId_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_4.TabIndex = 127
        Me.NumericUpDown_DS2246_ShelfId_4.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_3
        '
        Me.NumericUpDown_DS2246_ShelfId_3.Location = New System.Drawing.Point(297, 99)
        Me.NumericUpDown_DS2246_ShelfId_3.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_3.Name = "NumericUpDown_DS2246_ShelfId_3"
        Me.NumericUpDown_DS2246_ShelfId_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_3.TabIndex = 126
        Me.NumericUpDown_DS2246_ShelfId_3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_2
        '
        Me.NumericUpDown_DS2246_ShelfId_2.Location = New System.Drawing.Point(297, 70)
        Me.NumericUpDown_DS2246_ShelfId_2.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_2.Name = "NumericUpDown_DS2246_ShelfId_2"
        Me.NumericUpDown_DS2246_ShelfId_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_2.TabIndex = 125
        Me.NumericUpDown_DS2246_ShelfId_2.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'NumericUpDown_DS2246_ShelfId_1
        '
        Me.NumericUpDown_DS2246_ShelfId_1.Location = New System.Drawing.Point(297, 39)
        Me.NumericUpDown_DS2246_ShelfId_1.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS2246_ShelfId_1.Name = "NumericUpDown_DS2246_ShelfId_1"
        Me.NumericUpDown_DS2246_ShelfId_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_ShelfId_1.TabIndex = 124
        Me.NumericUpDown_DS2246_ShelfId_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Button_DS2246_ClearShelf10
        '
        Me.Button_DS2246_ClearShelf10.Location = New System.Drawing.Point(667, 299)
        Me.Button_DS2246_ClearShelf10.Name = "Button_DS2246_ClearShelf10"
        Me.Button_DS2246_ClearShelf10.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf10.TabIndex = 122
        Me.Button_DS2246_ClearShelf10.Text = "X"
        Me.Button_DS2246_ClearShelf10.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID10
        '
        Me.Label_DS2246_ShelfID10.AutoSize = True
        Me.Label_DS2246_ShelfID10.Location = New System.Drawing.Point(321, 304)
        Me.Label_DS2246_ShelfID10.Name = "Label_DS2246_ShelfID10"
        Me.Label_DS2246_ShelfID10.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID10.TabIndex = 121
        Me.Label_DS2246_ShelfID10.Text = "09"
        '
        'NumericUpDown_DS2246_Slot_10
        '
        Me.NumericUpDown_DS2246_Slot_10.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_10.Location = New System.Drawing.Point(611, 301)
        Me.NumericUpDown_DS2246_Slot_10.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_10.Name = "NumericUpDown_DS2246_Slot_10"
        Me.NumericUpDown_DS2246_Slot_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_10.TabIndex = 120
        Me.NumericUpDown_DS2246_Slot_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_10
        '
        Me.NumericUpDown_DS2246_Cabinet_10.Location = New System.Drawing.Point(555, 301)
        Me.NumericUpDown_DS2246_Cabinet_10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_10.Name = "NumericUpDown_DS2246_Cabinet_10"
        Me.NumericUpDown_DS2246_Cabinet_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_10.TabIndex = 119
        Me.NumericUpDown_DS2246_Cabinet_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_10
        '
        Me.NumericUpDown_DS2246_DiskCount_10.Location = New System.Drawing.Point(484, 301)
        Me.NumericUpDown_DS2246_DiskCount_10.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_10.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_10.Name = "NumericUpDown_DS2246_DiskCount_10"
        Me.NumericUpDown_DS2246_DiskCount_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_10.TabIndex = 118
        Me.NumericUpDown_DS2246_DiskCount_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_10.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_10
        '
        Me.ComboBox_DS2246_DiskType_10.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_10.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_10.Location = New System.Drawing.Point(352, 301)
        Me.ComboBox_DS2246_DiskType_10.Name = "ComboBox_DS2246_DiskType_10"
        Me.ComboBox_DS2246_DiskType_10.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_10.TabIndex = 117
        '
        'TextBox_DS2246_cabinet10
        '
        Me.TextBox_DS2246_cabinet10.Location = New System.Drawing.Point(539, 302)
        Me.TextBox_DS2246_cabinet10.Name = "TextBox_DS2246_cabinet10"
        Me.TextBox_DS2246_cabinet10.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet10.TabIndex = 123
        Me.TextBox_DS2246_cabinet10.Text = "1"
        Me.TextBox_DS2246_cabinet10.Visible = False
        '
        'Button_DS2246_ClearShelf9
        '
        Me.Button_DS2246_ClearShelf9.Location = New System.Drawing.Point(667, 270)
        Me.Button_DS2246_ClearShelf9.Name = "Button_DS2246_ClearShelf9"
        Me.Button_DS2246_ClearShelf9.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf9.TabIndex = 115
        Me.Button_DS2246_ClearShelf9.Text = "X"
        Me.Button_DS2246_ClearShelf9.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID9
        '
        Me.Label_DS2246_ShelfID9.AutoSize = True
        Me.Label_DS2246_ShelfID9.Location = New System.Drawing.Point(321, 276)
        Me.Label_DS2246_ShelfID9.Name = "Label_DS2246_ShelfID9"
        Me.Label_DS2246_ShelfID9.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID9.TabIndex = 114
        Me.Label_DS2246_ShelfID9.Text = "08"
        '
        'NumericUpDown_DS2246_Slot_9
        '
        Me.NumericUpDown_DS2246_Slot_9.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_9.Location = New System.Drawing.Point(611, 273)
        Me.NumericUpDown_DS2246_Slot_9.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_9.Name = "NumericUpDown_DS2246_Slot_9"
        Me.NumericUpDown_DS2246_Slot_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_9.TabIndex = 113
        Me.NumericUpDown_DS2246_Slot_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_9
        '
        Me.NumericUpDown_DS2246_Cabinet_9.Location = New System.Drawing.Point(555, 273)
        Me.NumericUpDown_DS2246_Cabinet_9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_9.Name = "NumericUpDown_DS2246_Cabinet_9"
        Me.NumericUpDown_DS2246_Cabinet_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_9.TabIndex = 112
        Me.NumericUpDown_DS2246_Cabinet_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_9
        '
        Me.NumericUpDown_DS2246_DiskCount_9.Location = New System.Drawing.Point(484, 273)
        Me.NumericUpDown_DS2246_DiskCount_9.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_9.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_9.Name = "NumericUpDown_DS2246_DiskCount_9"
        Me.NumericUpDown_DS2246_DiskCount_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_9.TabIndex = 111
        Me.NumericUpDown_DS2246_DiskCount_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_9.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_9
        '
        Me.ComboBox_DS2246_DiskType_9.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_9.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_9.Location = New System.Drawing.Point(352, 273)
        Me.ComboBox_DS2246_DiskType_9.Name = "ComboBox_DS2246_DiskType_9"
        Me.ComboBox_DS2246_DiskType_9.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_9.TabIndex = 110
        '
        'TextBox_DS2246_cabinet9
        '
        Me.TextBox_DS2246_cabinet9.Location = New System.Drawing.Point(539, 274)
        Me.TextBox_DS2246_cabinet9.Name = "TextBox_DS2246_cabinet9"
        Me.TextBox_DS2246_cabinet9.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet9.TabIndex = 116
        Me.TextBox_DS2246_cabinet9.Text = "1"
        Me.TextBox_DS2246_cabinet9.Visible = False
        '
        'Button_DS2246_ClearShelf8
        '
        Me.Button_DS2246_ClearShelf8.Location = New System.Drawing.Point(667, 241)
        Me.Button_DS2246_ClearShelf8.Name = "Button_DS2246_ClearShelf8"
        Me.Button_DS2246_ClearShelf8.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf8.TabIndex = 108
        Me.Button_DS2246_ClearShelf8.Text = "X"
        Me.Button_DS2246_ClearShelf8.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID8
        '
        Me.Label_DS2246_ShelfID8.AutoSize = True
        Me.Label_DS2246_ShelfID8.Location = New System.Drawing.Point(321, 247)
        Me.Label_DS2246_ShelfID8.Name = "Label_DS2246_ShelfID8"
        Me.Label_DS2246_ShelfID8.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID8.TabIndex = 107
        Me.Label_DS2246_ShelfID8.Text = "07"
        '
        'NumericUpDown_DS2246_Slot_8
        '
        Me.NumericUpDown_DS2246_Slot_8.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_8.Location = New System.Drawing.Point(611, 244)
        Me.NumericUpDown_DS2246_Slot_8.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_8.Name = "NumericUpDown_DS2246_Slot_8"
        Me.NumericUpDown_DS2246_Slot_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_8.TabIndex = 106
        Me.NumericUpDown_DS2246_Slot_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_8
        '
        Me.NumericUpDown_DS2246_Cabinet_8.Location = New System.Drawing.Point(555, 244)
        Me.NumericUpDown_DS2246_Cabinet_8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_8.Name = "NumericUpDown_DS2246_Cabinet_8"
        Me.NumericUpDown_DS2246_Cabinet_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_8.TabIndex = 105
        Me.NumericUpDown_DS2246_Cabinet_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_8
        '
        Me.NumericUpDown_DS2246_DiskCount_8.Location = New System.Drawing.Point(484, 244)
        Me.NumericUpDown_DS2246_DiskCount_8.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_8.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_8.Name = "NumericUpDown_DS2246_DiskCount_8"
        Me.NumericUpDown_DS2246_DiskCount_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_8.TabIndex = 104
        Me.NumericUpDown_DS2246_DiskCount_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_8.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_8
        '
        Me.ComboBox_DS2246_DiskType_8.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_8.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_8.Location = New System.Drawing.Point(352, 244)
        Me.ComboBox_DS2246_DiskType_8.Name = "ComboBox_DS2246_DiskType_8"
        Me.ComboBox_DS2246_DiskType_8.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_8.TabIndex = 103
        '
        'TextBox_DS2246_cabinet8
        '
        Me.TextBox_DS2246_cabinet8.Location = New System.Drawing.Point(539, 245)
        Me.TextBox_DS2246_cabinet8.Name = "TextBox_DS2246_cabinet8"
        Me.TextBox_DS2246_cabinet8.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet8.TabIndex = 109
        Me.TextBox_DS2246_cabinet8.Text = "1"
        Me.TextBox_DS2246_cabinet8.Visible = False
        '
        'Button_DS2246_ClearShelf7
        '
        Me.Button_DS2246_ClearShelf7.Location = New System.Drawing.Point(667, 212)
        Me.Button_DS2246_ClearShelf7.Name = "Button_DS2246_ClearShelf7"
        Me.Button_DS2246_ClearShelf7.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf7.TabIndex = 101
        Me.Button_DS2246_ClearShelf7.Text = "X"
        Me.Button_DS2246_ClearShelf7.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID7
        '
        Me.Label_DS2246_ShelfID7.AutoSize = True
        Me.Label_DS2246_ShelfID7.Location = New System.Drawing.Point(321, 218)
        Me.Label_DS2246_ShelfID7.Name = "Label_DS2246_ShelfID7"
        Me.Label_DS2246_ShelfID7.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID7.TabIndex = 100
        Me.Label_DS2246_ShelfID7.Text = "06"
        '
        'NumericUpDown_DS2246_Slot_7
        '
        Me.NumericUpDown_DS2246_Slot_7.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_7.Location = New System.Drawing.Point(611, 214)
        Me.NumericUpDown_DS2246_Slot_7.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_7.Name = "NumericUpDown_DS2246_Slot_7"
        Me.NumericUpDown_DS2246_Slot_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_7.TabIndex = 99
        Me.NumericUpDown_DS2246_Slot_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_7
        '
        Me.NumericUpDown_DS2246_Cabinet_7.Location = New System.Drawing.Point(555, 214)
        Me.NumericUpDown_DS2246_Cabinet_7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_7.Name = "NumericUpDown_DS2246_Cabinet_7"
        Me.NumericUpDown_DS2246_Cabinet_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_7.TabIndex = 98
        Me.NumericUpDown_DS2246_Cabinet_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_7
        '
        Me.NumericUpDown_DS2246_DiskCount_7.Location = New System.Drawing.Point(484, 214)
        Me.NumericUpDown_DS2246_DiskCount_7.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_7.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_7.Name = "NumericUpDown_DS2246_DiskCount_7"
        Me.NumericUpDown_DS2246_DiskCount_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_7.TabIndex = 97
        Me.NumericUpDown_DS2246_DiskCount_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_7.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_7
        '
        Me.ComboBox_DS2246_DiskType_7.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_7.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_7.Location = New System.Drawing.Point(352, 214)
        Me.ComboBox_DS2246_DiskType_7.Name = "ComboBox_DS2246_DiskType_7"
        Me.ComboBox_DS2246_DiskType_7.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_7.TabIndex = 96
        '
        'TextBox_DS2246_cabinet7
        '
        Me.TextBox_DS2246_cabinet7.Location = New System.Drawing.Point(539, 215)
        Me.TextBox_DS2246_cabinet7.Name = "TextBox_DS2246_cabinet7"
        Me.TextBox_DS2246_cabinet7.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet7.TabIndex = 102
        Me.TextBox_DS2246_cabinet7.Text = "1"
        Me.TextBox_DS2246_cabinet7.Visible = False
        '
        'GroupBox_DS2246_CabinetType
        '
        Me.GroupBox_DS2246_CabinetType.Location = New System.Drawing.Point(123, 384)
        Me.GroupBox_DS2246_CabinetType.Name = "GroupBox_DS2246_CabinetType"
        Me.GroupBox_DS2246_CabinetType.Size = New System.Drawing.Size(4, 1)
        Me.GroupBox_DS2246_CabinetType.TabIndex = 135
        Me.GroupBox_DS2246_CabinetType.TabStop = False
        Me.GroupBox_DS2246_CabinetType.Text = "Disk Shelf Stack"
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(264, 16)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(413, 349)
        Me.GroupBox9.TabIndex = 43
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Disk Shelf Stack"
        '
        'NumericUpDown_DS2246_Cabinet_1
        '
        Me.NumericUpDown_DS2246_Cabinet_1.Location = New System.Drawing.Point(555, 39)
        Me.NumericUpDown_DS2246_Cabinet_1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_1.Name = "NumericUpDown_DS2246_Cabinet_1"
        Me.NumericUpDown_DS2246_Cabinet_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_1.TabIndex = 31
        Me.NumericUpDown_DS2246_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_DS2246_Status
        '
        Me.Label_DS2246_Status.AutoSize = True
        Me.Label_DS2246_Status.Location = New System.Drawing.Point(21, 260)
        Me.Label_DS2246_Status.Name = "Label_DS2246_Status"
        Me.Label_DS2246_Status.Size = New System.Drawing.Size(95, 16)
        Me.Label_DS2246_Status.TabIndex = 46
        Me.Label_DS2246_Status.Text = "Shelf Module"
        '
        'Button_DS2246_ClearShelf1
        '
        Me.Button_DS2246_ClearShelf1.Location = New System.Drawing.Point(667, 34)
        Me.Button_DS2246_ClearShelf1.Name = "Button_DS2246_ClearShelf1"
        Me.Button_DS2246_ClearShelf1.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf1.TabIndex = 34
        Me.Button_DS2246_ClearShelf1.Text = "X"
        Me.Button_DS2246_ClearShelf1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(596, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 16)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "#"
        '
        'Label_DS2246_450SAS
        '
        Me.Label_DS2246_450SAS.AutoSize = True
        Me.Label_DS2246_450SAS.Location = New System.Drawing.Point(424, 18)
        Me.Label_DS2246_450SAS.Name = "Label_DS2246_450SAS"
        Me.Label_DS2246_450SAS.Size = New System.Drawing.Size(56, 16)
        Me.Label_DS2246_450SAS.TabIndex = 74
        Me.Label_DS2246_450SAS.Text = "450 SAS"
        '
        'Label_DS2246_600SAS
        '
        Me.Label_DS2246_600SAS.AutoSize = True
        Me.Label_DS2246_600SAS.Location = New System.Drawing.Point(426, 34)
        Me.Label_DS2246_600SAS.Name = "Label_DS2246_600SAS"
        Me.Label_DS2246_600SAS.Size = New System.Drawing.Size(56, 16)
        Me.Label_DS2246_600SAS.TabIndex = 75
        Me.Label_DS2246_600SAS.Text = "600 SAS"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(417, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 16)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Shelf Type"
        '
        'Button_DS2246_ClearShelf6
        '
        Me.Button_DS2246_ClearShelf6.Location = New System.Drawing.Point(667, 183)
        Me.Button_DS2246_ClearShelf6.Name = "Button_DS2246_ClearShelf6"
        Me.Button_DS2246_ClearShelf6.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf6.TabIndex = 94
        Me.Button_DS2246_ClearShelf6.Text = "X"
        Me.Button_DS2246_ClearShelf6.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf5
        '
        Me.Button_DS2246_ClearShelf5.Location = New System.Drawing.Point(667, 154)
        Me.Button_DS2246_ClearShelf5.Name = "Button_DS2246_ClearShelf5"
        Me.Button_DS2246_ClearShelf5.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf5.TabIndex = 87
        Me.Button_DS2246_ClearShelf5.Text = "X"
        Me.Button_DS2246_ClearShelf5.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf4
        '
        Me.Button_DS2246_ClearShelf4.Location = New System.Drawing.Point(667, 122)
        Me.Button_DS2246_ClearShelf4.Name = "Button_DS2246_ClearShelf4"
        Me.Button_DS2246_ClearShelf4.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf4.TabIndex = 80
        Me.Button_DS2246_ClearShelf4.Text = "X"
        Me.Button_DS2246_ClearShelf4.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf3
        '
        Me.Button_DS2246_ClearShelf3.Location = New System.Drawing.Point(667, 97)
        Me.Button_DS2246_ClearShelf3.Name = "Button_DS2246_ClearShelf3"
        Me.Button_DS2246_ClearShelf3.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf3.TabIndex = 73
        Me.Button_DS2246_ClearShelf3.Text = "X"
        Me.Button_DS2246_ClearShelf3.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf2
        '
        Me.Button_DS2246_ClearShelf2.Location = New System.Drawing.Point(667, 68)
        Me.Button_DS2246_ClearShelf2.Name = "Button_DS2246_ClearShelf2"
        Me.Button_DS2246_ClearShelf2.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf2.TabIndex = 66
        Me.Button_DS2246_ClearShelf2.Text = "X"
        Me.Button_DS2246_ClearShelf2.UseVisualStyleBackColor = True
        '
        'Button_DS2246_AddStack
        '
        Me.Button_DS2246_AddStack.Location = New System.Drawing.Point(22, 18)
        Me.Button_DS2246_AddStack.Name = "Button_DS2246_AddStack"
        Me.Button_DS2246_AddStack.Size = New System.Drawing.Size(117, 34)
        Me.Button_DS2246_AddStack.TabIndex = 29
        Me.Button_DS2246_AddStack.Text = "Add Another Stack"
        Me.Button_DS2246_AddStack.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearDiskTypes
        '
        Me.Button_DS2246_ClearDiskTypes.Location = New System.Drawing.Point(22, 226)
        Me.Button_DS2246_ClearDiskTypes.Name = "Button_DS2246_ClearDiskTypes"
        Me.Button_DS2246_ClearDiskTypes.Size = New System.Drawing.Size(117, 31)
        Me.Button_DS2246_ClearDiskTypes.TabIndex = 36
        Me.Button_DS2246_ClearDiskTypes.Text = "Clear All Shelves"
        Me.Button_DS2246_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID6
        '
        Me.Label_DS2246_ShelfID6.AutoSize = True
        Me.Label_DS2246_ShelfID6.Location = New System.Drawing.Point(321, 187)
        Me.Label_DS2246_ShelfID6.Name = "Label_DS2246_ShelfID6"
        Me.Label_DS2246_ShelfID6.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID6.TabIndex = 93
        Me.Label_DS2246_ShelfID6.Text = "05"
        '
        'Label_DS2246_ShelfID5
        '
        Me.Label_DS2246_ShelfID5.AutoSize = True
        Me.Label_DS2246_ShelfID5.Location = New System.Drawing.Point(321, 158)
        Me.Label_DS2246_ShelfID5.Name = "Label_DS2246_ShelfID5"
        Me.Label_DS2246_ShelfID5.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID5.TabIndex = 86
        Me.Label_DS2246_ShelfID5.Text = "04"
        '
        'Label_DS2246_ShelfID4
        '
        Me.Label_DS2246_ShelfID4.AutoSize = True
        Me.Label_DS2246_ShelfID4.Location = New System.Drawing.Point(321, 130)
        Me.Label_DS2246_ShelfID4.Name = "Label_DS2246_ShelfID4"
        Me.Label_DS2246_ShelfID4.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID4.TabIndex = 79
        Me.Label_DS2246_ShelfID4.Text = "03"
        '
        'Label_DS2246_ShelfID3
        '
        Me.Label_DS2246_ShelfID3.AutoSize = True
        Me.Label_DS2246_ShelfID3.Location = New System.Drawing.Point(321, 102)
        Me.Label_DS2246_ShelfID3.Name = "Label_DS2246_ShelfID3"
        Me.Label_DS2246_ShelfID3.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID3.TabIndex = 72
        Me.Label_DS2246_ShelfID3.Text = "02"
        '
        'Label_DS2246_ShelfID2
        '
        Me.Label_DS2246_ShelfID2.AutoSize = True
        Me.Label_DS2246_ShelfID2.Location = New System.Drawing.Point(321, 73)
        Me.Label_DS2246_ShelfID2.Name = "Label_DS2246_ShelfID2"
        Me.Label_DS2246_ShelfID2.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID2.TabIndex = 65
        Me.Label_DS2246_ShelfID2.Text = "01"
        '
        'Label_DS2246_ShelfID1
        '
        Me.Label_DS2246_ShelfID1.AutoSize = True
        Me.Label_DS2246_ShelfID1.Location = New System.Drawing.Point(321, 45)
        Me.Label_DS2246_ShelfID1.Name = "Label_DS2246_ShelfID1"
        Me.Label_DS2246_ShelfID1.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID1.TabIndex = 33
        Me.Label_DS2246_ShelfID1.Text = "00"
        '
        'NumericUpDown_DS2246_Slot_6
        '
        Me.NumericUpDown_DS2246_Slot_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_6.Location = New System.Drawing.Point(611, 185)
        Me.NumericUpDown_DS2246_Slot_6.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_6.Name = "NumericUpDown_DS2246_Slot_6"
        Me.NumericUpDown_DS2246_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_6.TabIndex = 92
        Me.NumericUpDown_DS2246_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_6
        '
        Me.NumericUpDown_DS2246_Cabinet_6.Location = New System.Drawing.Point(555, 186)
        Me.NumericUpDown_DS2246_Cabinet_6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_6.Name = "NumericUpDown_DS2246_Cabinet_6"
        Me.NumericUpDown_DS2246_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_6.TabIndex = 91
        Me.NumericUpDown_DS2246_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_6
        '
        Me.NumericUpDown_DS2246_DiskCount_6.Location = New System.Drawing.Point(484, 185)
        Me.NumericUpDown_DS2246_DiskCount_6.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_6.Name = "NumericUpDown_DS2246_DiskCount_6"
        Me.NumericUpDown_DS2246_DiskCount_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_6.TabIndex = 90
        Me.NumericUpDown_DS2246_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_6.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_6
        '
        Me.ComboBox_DS2246_DiskType_6.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_6.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_6.Location = New System.Drawing.Point(352, 186)
        Me.ComboBox_DS2246_DiskType_6.Name = "ComboBox_DS2246_DiskType_6"
        Me.ComboBox_DS2246_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_6.TabIndex = 89
        '
        'NumericUpDown_DS2246_Slot_5
        '
        Me.NumericUpDown_DS2246_Slot_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_5.Location = New System.Drawing.Point(611, 156)
        Me.NumericUpDown_DS2246_Slot_5.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_5.Name = "NumericUpDown_DS2246_Slot_5"
        Me.NumericUpDown_DS2246_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_5.TabIndex = 85
        Me.NumericUpDown_DS2246_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_5
        '
        Me.NumericUpDown_DS2246_Cabinet_5.Location = New System.Drawing.Point(555, 157)
        Me.NumericUpDown_DS2246_Cabinet_5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_5.Name = "NumericUpDown_DS2246_Cabinet_5"
        Me.NumericUpDown_DS2246_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_5.TabIndex = 84
        Me.NumericUpDown_DS2246_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_5
        '
        Me.NumericUpDown_DS2246_DiskCount_5.Location = New System.Drawing.Point(484, 156)
        Me.NumericUpDown_DS2246_DiskCount_5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_5.Name = "NumericUpDown_DS2246_DiskCount_5"
        Me.NumericUpDown_DS2246_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_5.TabIndex = 83
        Me.NumericUpDown_DS2246_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_5.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_5
        '
        Me.ComboBox_DS2246_DiskType_5.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_5.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_5.Location = New System.Drawing.Point(352, 157)
        Me.ComboBox_DS2246_DiskType_5.Name = "ComboBox_DS2246_DiskType_5"
        Me.ComboBox_DS2246_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_5.TabIndex = 82
        '
        'NumericUpDown_DS2246_Slot_4
        '
        Me.NumericUpDown_DS2246_Slot_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_4.Location = New System.Drawing.Point(611, 124)
        Me.NumericUpDown_DS2246_Slot_4.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_4.Name = "NumericUpDown_DS2246_Slot_4"
        Me.NumericUpDown_DS2246_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_4.TabIndex = 78
        Me.NumericUpDown_DS2246_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_4
        '
        Me.NumericUpDown_DS2246_Cabinet_4.Location = New System.Drawing.Point(555, 125)
        Me.NumericUpDown_DS2246_Cabinet_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_4.Name = "NumericUpDown_DS2246_Cabinet_4"
        Me.NumericUpDown_DS2246_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_4.TabIndex = 77
        Me.NumericUpDown_DS2246_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_4
        '
        Me.NumericUpDown_DS2246_DiskCount_4.Location = New System.Drawing.Point(484, 124)
        Me.NumericUpDown_DS2246_DiskCount_4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_4.Name = "NumericUpDown_DS2246_DiskCount_4"
        Me.NumericUpDown_DS2246_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_4.TabIndex = 76
        Me.NumericUpDown_DS2246_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_4.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_4
        '
        Me.ComboBox_DS2246_DiskType_4.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_4.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_4.Location = New System.Drawing.Point(352, 125)
        Me.ComboBox_DS2246_DiskType_4.Name = "ComboBox_DS2246_DiskType_4"
        Me.ComboBox_DS2246_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_4.TabIndex = 75
        '
        'NumericUpDown_DS2246_Slot_3
        '
        Me.NumericUpDown_DS2246_Slot_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_3.Location = New System.Drawing.Point(611, 98)
        Me.NumericUpDown_DS2246_Slot_3.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_3.Name = "NumericUpDown_DS2246_Slot_3"
        Me.NumericUpDown_DS2246_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_3.TabIndex = 71
        Me.NumericUpDown_DS2246_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_3
        '
        Me.NumericUpDown_DS2246_Cabinet_3.Location = New System.Drawing.Point(555, 99)
        Me.NumericUpDown_DS2246_Cabinet_3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_3.Name = "NumericUpDown_DS2246_Cabinet_3"
        Me.NumericUpDown_DS2246_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_3.TabIndex = 70
        Me.NumericUpDown_DS2246_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_3
        '
        Me.NumericUpDown_DS2246_DiskCount_3.Location = New System.Drawing.Point(484, 98)
        Me.NumericUpDown_DS2246_DiskCount_3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_3.Name = "NumericUpDown_DS2246_DiskCount_3"
        Me.NumericUpDown_DS2246_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_3.TabIndex = 69
        Me.NumericUpDown_DS2246_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_3.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_3
        '
        Me.ComboBox_DS2246_DiskType_3.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_3.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_3.Location = New System.Drawing.Point(352, 99)
        Me.ComboBox_DS2246_DiskType_3.Name = "ComboBox_DS2246_DiskType_3"
        Me.ComboBox_DS2246_DiskType_3.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_3.TabIndex = 68
        '
        'NumericUpDown_DS2246_Slot_2
        '
        Me.NumericUpDown_DS2246_Slot_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_2.Location = New System.Drawing.Point(611, 69)
        Me.NumericUpDown_DS2246_Slot_2.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_2.Name = "NumericUpDown_DS2246_Slot_2"
        Me.NumericUpDown_DS2246_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_2.TabIndex = 64
        Me.NumericUpDown_DS2246_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_2
        '
        Me.NumericUpDown_DS2246_Cabinet_2.Location = New System.Drawing.Point(555, 70)
        Me.NumericUpDown_DS2246_Cabinet_2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_2.Name = "NumericUpDown_DS2246_Cabinet_2"
        Me.NumericUpDown_DS2246_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_2.TabIndex = 63
        Me.NumericUpDown_DS2246_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_2
        '
        Me.NumericUpDown_DS2246_DiskCount_2.Location = New System.Drawing.Point(484, 69)
        Me.NumericUpDown_DS2246_DiskCount_2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_2.Name = "NumericUpDown_DS2246_DiskCount_2"
        Me.NumericUpDown_DS2246_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_2.TabIndex = 62
        Me.NumericUpDown_DS2246_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_2.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_2
        '
        Me.ComboBox_DS2246_DiskType_2.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_2.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_2.Location = New System.Drawing.Point(352, 70)
        Me.ComboBox_DS2246_DiskType_2.Name = "ComboBox_DS2246_DiskType_2"
        Me.ComboBox_DS2246_DiskType_2.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_2.TabIndex = 61
        '
        'NumericUpDown_DS2246_Slot_1
        '
        Me.NumericUpDown_DS2246_Slot_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_1.Location = New System.Drawing.Point(611, 40)
        Me.NumericUpDown_DS2246_Slot_1.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_1.Name = "NumericUpDown_DS2246_Slot_1"
        Me.NumericUpDown_DS2246_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_1.TabIndex = 35
        Me.NumericUpDown_DS2246_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_DiskCount_1
        '
        Me.NumericUpDown_DS2246_DiskCount_1.Location = New System.Drawing.Point(484, 40)
        Me.NumericUpDown_DS2246_DiskCount_1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_1.Name = "NumericUpDown_DS2246_DiskCount_1"
        Me.NumericUpDown_DS2246_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_1.TabIndex = 33
        Me.NumericUpDown_DS2246_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_1.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(293, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 16)
        Me.Label37.TabIndex = 55
        Me.Label37.Text = "Shelf ID"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(617, 19)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 16)
        Me.Label38.TabIndex = 51
        Me.Label38.Text = "Slot"
        '
        'ComboBox_DS2246_DiskType_1
        '
        Me.ComboBox_DS2246_DiskType_1.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_1.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_1.Location = New System.Drawing.Point(352, 40)
        Me.ComboBox_DS2246_DiskType_1.Name = "ComboBox_DS2246_DiskType_1"
        Me.ComboBox_DS2246_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_1.TabIndex = 40
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(352, 19)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 16)
        Me.Label39.TabIndex = 41
        Me.Label39.Text = "Disk Type"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(552, 19)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 16)
        Me.Label40.TabIndex = 49
        Me.Label40.Text = "Cabinet"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(484, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 32)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'TextBox_DS2246_cabinet1
        '
        Me.TextBox_DS2246_cabinet1.Location = New System.Drawing.Point(541, 40)
        Me.TextBox_DS2246_cabinet1.Name = "TextBox_DS2246_cabinet1"
        Me.TextBox_DS2246_cabinet1.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet1.TabIndex = 54
        Me.TextBox_DS2246_cabinet1.Text = "1"
        Me.TextBox_DS2246_cabinet1.Visible = False
        '
        'TextBox_DS2246_cabinet6
        '
        Me.TextBox_DS2246_cabinet6.Location = New System.Drawing.Point(539, 187)
        Me.TextBox_DS2246_cabinet6.Name = "TextBox_DS2246_cabinet6"
        Me.TextBox_DS2246_cabinet6.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet6.TabIndex = 81
        Me.TextBox_DS2246_cabinet6.Text = "1"
        Me.TextBox_DS2246_cabinet6.Visible = False
        '
        'TextBox_DS2246_cabinet5
        '
        Me.TextBox_DS2246_cabinet5.Location = New System.Drawing.Point(540, 158)
        Me.TextBox_DS2246_cabinet5.Name = "TextBox_DS2246_cabinet5"
        Me.TextBox_DS2246_cabinet5.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet5.TabIndex = 88
        Me.TextBox_DS2246_cabinet5.Text = "1"
        Me.TextBox_DS2246_cabinet5.Visible = False
        '
        'TextBox_DS2246_cabinet4
        '
        Me.TextBox_DS2246_cabinet4.Location = New System.Drawing.Point(541, 126)
        Me.TextBox_DS2246_cabinet4.Name = "TextBox_DS2246_cabinet4"
        Me.TextBox_DS2246_cabinet4.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet4.TabIndex = 74
        Me.TextBox_DS2246_cabinet4.Text = "1"
        Me.TextBox_DS2246_cabinet4.Visible = False
        '
        'TextBox_DS2246_cabinet3
        '
        Me.TextBox_DS2246_cabinet3.Location = New System.Drawing.Point(541, 100)
        Me.TextBox_DS2246_cabinet3.Name = "TextBox_DS2246_cabinet3"
        Me.TextBox_DS2246_cabinet3.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet3.TabIndex = 67
        Me.TextBox_DS2246_cabinet3.Text = "1"
        Me.TextBox_DS2246_cabinet3.Visible = False
        '
        'TextBox_DS2246_cabinet2
        '
        Me.TextBox_DS2246_cabinet2.Location = New System.Drawing.Point(542, 71)
        Me.TextBox_DS2246_cabinet2.Name = "TextBox_DS2246_cabinet2"
        Me.TextBox_DS2246_cabinet2.Size = New System.Drawing.Size(60, 22)
        Me.TextBox_DS2246_cabinet2.TabIndex = 60
        Me.TextBox_DS2246_cabinet2.Text = "1"
        Me.TextBox_DS2246_cabinet2.Visible = False
        '
    End Sub

End Class
