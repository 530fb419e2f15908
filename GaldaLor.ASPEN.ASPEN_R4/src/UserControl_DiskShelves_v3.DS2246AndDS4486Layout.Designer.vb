Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        'TextBox_DS2246_cabinet7
        '
        Me.TextBox_DS2246_cabinet7.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet7.TabIndex = 102
        Me.TextBox_DS2246_cabinet7.Text = "1"
        Me.TextBox_DS2246_cabinet7.Visible = False
        '
        'GroupBox_DS2246_CabinetType
        '
        Me.GroupBox_DS2246_CabinetType.Controls.Add(Me.RB_DS2246_CabinetType)
        Me.GroupBox_DS2246_CabinetType.Location = New System.Drawing.Point(7, 18)
        Me.GroupBox_DS2246_CabinetType.Name = "GroupBox_DS2246_CabinetType"
        Me.GroupBox_DS2246_CabinetType.Size = New System.Drawing.Size(141, 48)
        Me.GroupBox_DS2246_CabinetType.TabIndex = 89
        Me.GroupBox_DS2246_CabinetType.TabStop = False
        Me.GroupBox_DS2246_CabinetType.Text = "Cabinet Type"
        '
        'RB_DS2246_CabinetType
        '
        Me.RB_DS2246_CabinetType.AutoSize = True
        Me.RB_DS2246_CabinetType.Checked = True
        Me.RB_DS2246_CabinetType.Location = New System.Drawing.Point(7, 19)
        Me.RB_DS2246_CabinetType.Name = "RB_DS2246_CabinetType"
        Me.RB_DS2246_CabinetType.Size = New System.Drawing.Size(100, 17)
        Me.RB_DS2246_CabinetType.TabIndex = 0
        Me.RB_DS2246_CabinetType.TabStop = True
        Me.RB_DS2246_CabinetType.Text = "GaldaLor Cabinet"
        Me.RB_DS2246_CabinetType.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Button_DS2246_CabinetBottom)
        Me.GroupBox9.Controls.Add(Me.Button_DS2246_CabinetTop)
        Me.GroupBox9.Controls.Add(Me.Button_DS2246_Decrement_Cab)
        Me.GroupBox9.Controls.Add(Me.Button_DS2246_Increment_Cab)
        Me.GroupBox9.Location = New System.Drawing.Point(7, 70)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(141, 95)
        Me.GroupBox9.TabIndex = 56
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Cabinet Shortcut"
        '
        'Button_DS2246_Decrement_Cab
        '
        Me.Button_DS2246_Decrement_Cab.Location = New System.Drawing.Point(80, 54)
        Me.Button_DS2246_Decrement_Cab.Name = "Button_DS2246_Decrement_Cab"
        Me.Button_DS2246_Decrement_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_DS2246_Decrement_Cab.TabIndex = 64
        Me.Button_DS2246_Decrement_Cab.Text = "Cab -"
        Me.Button_DS2246_Decrement_Cab.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DS2246_Decrement_Cab.UseVisualStyleBackColor = True
        '
        'Button_DS2246_Increment_Cab
        '
        Me.Button_DS2246_Increment_Cab.Location = New System.Drawing.Point(80, 23)
        Me.Button_DS2246_Increment_Cab.Name = "Button_DS2246_Increment_Cab"
        Me.Button_DS2246_Increment_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_DS2246_Increment_Cab.TabIndex = 26
        Me.Button_DS2246_Increment_Cab.Text = "Cab +"
        Me.Button_DS2246_Increment_Cab.UseVisualStyleBackColor = True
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
        Me.Label_DS2246_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_DS2246_Status.Location = New System.Drawing.Point(171, 363)
        Me.Label_DS2246_Status.Name = "Label_DS2246_Status"
        Me.Label_DS2246_Status.Size = New System.Drawing.Size(506, 23)
        Me.Label_DS2246_Status.TabIndex = 88
        Me.Label_DS2246_Status.Text = "Status:"
        '
        'Button_DS2246_ClearShelf1
        '
        Me.Button_DS2246_ClearShelf1.Location = New System.Drawing.Point(667, 37)
        Me.Button_DS2246_ClearShelf1.Name = "Button_DS2246_ClearShelf1"
        Me.Button_DS2246_ClearShelf1.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf1.TabIndex = 73
        Me.Button_DS2246_ClearShelf1.Text = "X"
        Me.Button_DS2246_ClearShelf1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 169)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 16)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "Quick Links"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(664, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 16)
        Me.Label20.TabIndex = 79
        Me.Label20.Text = "Clear"
        '
        'Button_DS2246_ClearShelf6
        '
        Me.Button_DS2246_ClearShelf6.Location = New System.Drawing.Point(667, 182)
        Me.Button_DS2246_ClearShelf6.Name = "Button_DS2246_ClearShelf6"
        Me.Button_DS2246_ClearShelf6.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf6.TabIndex = 78
        Me.Button_DS2246_ClearShelf6.Text = "X"
        Me.Button_DS2246_ClearShelf6.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf5
        '
        Me.Button_DS2246_ClearShelf5.Location = New System.Drawing.Point(667, 153)
        Me.Button_DS2246_ClearShelf5.Name = "Button_DS2246_ClearShelf5"
        Me.Button_DS2246_ClearShelf5.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf5.TabIndex = 77
        Me.Button_DS2246_ClearShelf5.Text = "X"
        Me.Button_DS2246_ClearShelf5.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf4
        '
        Me.Button_DS2246_ClearShelf4.Location = New System.Drawing.Point(667, 125)
        Me.Button_DS2246_ClearShelf4.Name = "Button_DS2246_ClearShelf4"
        Me.Button_DS2246_ClearShelf4.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf4.TabIndex = 76
        Me.Button_DS2246_ClearShelf4.Text = "X"
        Me.Button_DS2246_ClearShelf4.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf3
        '
        Me.Button_DS2246_ClearShelf3.Location = New System.Drawing.Point(667, 96)
        Me.Button_DS2246_ClearShelf3.Name = "Button_DS2246_ClearShelf3"
        Me.Button_DS2246_ClearShelf3.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf3.TabIndex = 75
        Me.Button_DS2246_ClearShelf3.Text = "X"
        Me.Button_DS2246_ClearShelf3.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearShelf2
        '
        Me.Button_DS2246_ClearShelf2.Location = New System.Drawing.Point(667, 67)
        Me.Button_DS2246_ClearShelf2.Name = "Button_DS2246_ClearShelf2"
        Me.Button_DS2246_ClearShelf2.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS2246_ClearShelf2.TabIndex = 74
        Me.Button_DS2246_ClearShelf2.Text = "X"
        Me.Button_DS2246_ClearShelf2.UseVisualStyleBackColor = True
        '
        'Button_DS2246_AddStack
        '
        Me.Button_DS2246_AddStack.Location = New System.Drawing.Point(590, 329)
        Me.Button_DS2246_AddStack.Name = "Button_DS2246_AddStack"
        Me.Button_DS2246_AddStack.Size = New System.Drawing.Size(87, 29)
        Me.Button_DS2246_AddStack.TabIndex = 29
        Me.Button_DS2246_AddStack.Text = "Add Stack"
        Me.Button_DS2246_AddStack.UseVisualStyleBackColor = True
        '
        'Button_DS2246_ClearDiskTypes
        '
        Me.Button_DS2246_ClearDiskTypes.Location = New System.Drawing.Point(464, 329)
        Me.Button_DS2246_ClearDiskTypes.Name = "Button_DS2246_ClearDiskTypes"
        Me.Button_DS2246_ClearDiskTypes.Size = New System.Drawing.Size(118, 29)
        Me.Button_DS2246_ClearDiskTypes.TabIndex = 65
        Me.Button_DS2246_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.Button_DS2246_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DS2246_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'Label_DS2246_ShelfID6
        '
        Me.Label_DS2246_ShelfID6.AutoSize = True
        Me.Label_DS2246_ShelfID6.Location = New System.Drawing.Point(321, 189)
        Me.Label_DS2246_ShelfID6.Name = "Label_DS2246_ShelfID6"
        Me.Label_DS2246_ShelfID6.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID6.TabIndex = 63
        Me.Label_DS2246_ShelfID6.Text = "05"
        '
        'Label_DS2246_ShelfID5
        '
        Me.Label_DS2246_ShelfID5.AutoSize = True
        Me.Label_DS2246_ShelfID5.Location = New System.Drawing.Point(321, 159)
        Me.Label_DS2246_ShelfID5.Name = "Label_DS2246_ShelfID5"
        Me.Label_DS2246_ShelfID5.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID5.TabIndex = 62
        Me.Label_DS2246_ShelfID5.Text = "04"
        '
        'Label_DS2246_ShelfID4
        '
        Me.Label_DS2246_ShelfID4.AutoSize = True
        Me.Label_DS2246_ShelfID4.Location = New System.Drawing.Point(321, 130)
        Me.Label_DS2246_ShelfID4.Name = "Label_DS2246_ShelfID4"
        Me.Label_DS2246_ShelfID4.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID4.TabIndex = 61
        Me.Label_DS2246_ShelfID4.Text = "03"
        '
        'Label_DS2246_ShelfID3
        '
        Me.Label_DS2246_ShelfID3.AutoSize = True
        Me.Label_DS2246_ShelfID3.Location = New System.Drawing.Point(321, 103)
        Me.Label_DS2246_ShelfID3.Name = "Label_DS2246_ShelfID3"
        Me.Label_DS2246_ShelfID3.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID3.TabIndex = 60
        Me.Label_DS2246_ShelfID3.Text = "02"
        '
        'Label_DS2246_ShelfID2
        '
        Me.Label_DS2246_ShelfID2.AutoSize = True
        Me.Label_DS2246_ShelfID2.Location = New System.Drawing.Point(321, 74)
        Me.Label_DS2246_ShelfID2.Name = "Label_DS2246_ShelfID2"
        Me.Label_DS2246_ShelfID2.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS2246_ShelfID2.TabIndex = 59
        Me.Label_DS2246_ShelfID2.Text = "01"
        '
        'Label_DS2246_ShelfID1
        '
        Me.Label_DS2246_ShelfID1.AutoSize = True
        Me.Label_DS2246_ShelfID1.Location = New System.Drawing.Point(321, 43)
        Me.Label_DS2246_ShelfID1.Name = "Label_DS2246_ShelfID1"
        Me.Label_DS2246_ShelfID1.Size = New System.Drawing.Size(15, 16)
        Me.Label_DS2246_ShelfID1.TabIndex = 58
        Me.Label_DS2246_ShelfID1.Text = "0"
        '
        'NumericUpDown_DS2246_Slot_6
        '
        Me.NumericUpDown_DS2246_Slot_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_6.Location = New System.Drawing.Point(611, 185)
        Me.NumericUpDown_DS2246_Slot_6.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_6.Name = "NumericUpDown_DS2246_Slot_6"
        Me.NumericUpDown_DS2246_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_6.TabIndex = 57
        Me.NumericUpDown_DS2246_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_6
        '
        Me.NumericUpDown_DS2246_Cabinet_6.Location = New System.Drawing.Point(555, 185)
        Me.NumericUpDown_DS2246_Cabinet_6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_6.Name = "NumericUpDown_DS2246_Cabinet_6"
        Me.NumericUpDown_DS2246_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_6.TabIndex = 56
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
        Me.NumericUpDown_DS2246_DiskCount_6.TabIndex = 55
        Me.NumericUpDown_DS2246_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_6.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_6
        '
        Me.ComboBox_DS2246_DiskType_6.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_6.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_6.Location = New System.Drawing.Point(352, 185)
        Me.ComboBox_DS2246_DiskType_6.Name = "ComboBox_DS2246_DiskType_6"
        Me.ComboBox_DS2246_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_6.TabIndex = 54
        '
        'NumericUpDown_DS2246_Slot_5
        '
        Me.NumericUpDown_DS2246_Slot_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_5.Location = New System.Drawing.Point(611, 155)
        Me.NumericUpDown_DS2246_Slot_5.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_5.Name = "NumericUpDown_DS2246_Slot_5"
        Me.NumericUpDown_DS2246_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_5.TabIndex = 53
        Me.NumericUpDown_DS2246_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_5
        '
        Me.NumericUpDown_DS2246_Cabinet_5.Location = New System.Drawing.Point(555, 158)
        Me.NumericUpDown_DS2246_Cabinet_5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_5.Name = "NumericUpDown_DS2246_Cabinet_5"
        Me.NumericUpDown_DS2246_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_5.TabIndex = 52
        Me.NumericUpDown_DS2246_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_5
        '
        Me.NumericUpDown_DS2246_DiskCount_5.Location = New System.Drawing.Point(484, 155)
        Me.NumericUpDown_DS2246_DiskCount_5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_5.Name = "NumericUpDown_DS2246_DiskCount_5"
        Me.NumericUpDown_DS2246_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_5.TabIndex = 51
        Me.NumericUpDown_DS2246_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_5.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_5
        '
        Me.ComboBox_DS2246_DiskType_5.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_5.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_5.Location = New System.Drawing.Point(352, 155)
        Me.ComboBox_DS2246_DiskType_5.Name = "ComboBox_DS2246_DiskType_5"
        Me.ComboBox_DS2246_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_5.TabIndex = 50
        '
        'NumericUpDown_DS2246_Slot_4
        '
        Me.NumericUpDown_DS2246_Slot_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_4.Location = New System.Drawing.Point(611, 126)
        Me.NumericUpDown_DS2246_Slot_4.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_4.Name = "NumericUpDown_DS2246_Slot_4"
        Me.NumericUpDown_DS2246_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_4.TabIndex = 49
        Me.NumericUpDown_DS2246_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_4
        '
        Me.NumericUpDown_DS2246_Cabinet_4.Location = New System.Drawing.Point(555, 126)
        Me.NumericUpDown_DS2246_Cabinet_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_4.Name = "NumericUpDown_DS2246_Cabinet_4"
        Me.NumericUpDown_DS2246_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_4.TabIndex = 48
        Me.NumericUpDown_DS2246_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_4
        '
        Me.NumericUpDown_DS2246_DiskCount_4.Location = New System.Drawing.Point(484, 126)
        Me.NumericUpDown_DS2246_DiskCount_4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_4.Name = "NumericUpDown_DS2246_DiskCount_4"
        Me.NumericUpDown_DS2246_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_4.TabIndex = 47
        Me.NumericUpDown_DS2246_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_4.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS2246_DiskType_4
        '
        Me.ComboBox_DS2246_DiskType_4.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_4.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_4.Location = New System.Drawing.Point(352, 126)
        Me.ComboBox_DS2246_DiskType_4.Name = "ComboBox_DS2246_DiskType_4"
        Me.ComboBox_DS2246_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_4.TabIndex = 46
        '
        'NumericUpDown_DS2246_Slot_3
        '
        Me.NumericUpDown_DS2246_Slot_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_3.Location = New System.Drawing.Point(611, 99)
        Me.NumericUpDown_DS2246_Slot_3.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_3.Name = "NumericUpDown_DS2246_Slot_3"
        Me.NumericUpDown_DS2246_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_3.TabIndex = 45
        Me.NumericUpDown_DS2246_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_3
        '
        Me.NumericUpDown_DS2246_Cabinet_3.Location = New System.Drawing.Point(555, 99)
        Me.NumericUpDown_DS2246_Cabinet_3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_3.Name = "NumericUpDown_DS2246_Cabinet_3"
        Me.NumericUpDown_DS2246_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_3.TabIndex = 44
        Me.NumericUpDown_DS2246_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_3
        '
        Me.NumericUpDown_DS2246_DiskCount_3.Location = New System.Drawing.Point(484, 99)
        Me.NumericUpDown_DS2246_DiskCount_3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_3.Name = "NumericUpDown_DS2246_DiskCount_3"
        Me.NumericUpDown_DS2246_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_3.TabIndex = 43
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
        Me.ComboBox_DS2246_DiskType_3.TabIndex = 42
        '
        'NumericUpDown_DS2246_Slot_2
        '
        Me.NumericUpDown_DS2246_Slot_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_2.Location = New System.Drawing.Point(611, 70)
        Me.NumericUpDown_DS2246_Slot_2.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_2.Name = "NumericUpDown_DS2246_Slot_2"
        Me.NumericUpDown_DS2246_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_2.TabIndex = 41
        Me.NumericUpDown_DS2246_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_Cabinet_2
        '
        Me.NumericUpDown_DS2246_Cabinet_2.Location = New System.Drawing.Point(555, 70)
        Me.NumericUpDown_DS2246_Cabinet_2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS2246_Cabinet_2.Name = "NumericUpDown_DS2246_Cabinet_2"
        Me.NumericUpDown_DS2246_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Cabinet_2.TabIndex = 40
        Me.NumericUpDown_DS2246_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS2246_DiskCount_2
        '
        Me.NumericUpDown_DS2246_DiskCount_2.Location = New System.Drawing.Point(484, 70)
        Me.NumericUpDown_DS2246_DiskCount_2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_2.Name = "NumericUpDown_DS2246_DiskCount_2"
        Me.NumericUpDown_DS2246_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_2.TabIndex = 39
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
        Me.ComboBox_DS2246_DiskType_2.TabIndex = 38
        '
        'NumericUpDown_DS2246_Slot_1
        '
        Me.NumericUpDown_DS2246_Slot_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_1.Location = New System.Drawing.Point(611, 39)
        Me.NumericUpDown_DS2246_Slot_1.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS2246_Slot_1.Name = "NumericUpDown_DS2246_Slot_1"
        Me.NumericUpDown_DS2246_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_Slot_1.TabIndex = 32
        Me.NumericUpDown_DS2246_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS2246_DiskCount_1
        '
        Me.NumericUpDown_DS2246_DiskCount_1.Location = New System.Drawing.Point(484, 39)
        Me.NumericUpDown_DS2246_DiskCount_1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS2246_DiskCount_1.Name = "NumericUpDown_DS2246_DiskCount_1"
        Me.NumericUpDown_DS2246_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS2246_DiskCount_1.TabIndex = 30
        Me.NumericUpDown_DS2246_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS2246_DiskCount_1.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(293, 19)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 16)
        Me.Label37.TabIndex = 28
        Me.Label37.Text = "Shelf ID"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(617, 18)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(31, 16)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Slot"
        '
        'ComboBox_DS2246_DiskType_1
        '
        Me.ComboBox_DS2246_DiskType_1.AllowDrop = True
        Me.ComboBox_DS2246_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS2246_DiskType_1.FormattingEnabled = True
        Me.ComboBox_DS2246_DiskType_1.Location = New System.Drawing.Point(352, 39)
        Me.ComboBox_DS2246_DiskType_1.Name = "ComboBox_DS2246_DiskType_1"
        Me.ComboBox_DS2246_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS2246_DiskType_1.TabIndex = 17
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(352, 19)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 16)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Disk Type"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(552, 19)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 16)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Cabinet"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(484, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 32)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'TextBox_DS2246_cabinet1
        '
        Me.TextBox_DS2246_cabinet1.Location = New System.Drawing.Point(541, 39)
        Me.TextBox_DS2246_cabinet1.Name = "TextBox_DS2246_cabinet1"
        Me.TextBox_DS2246_cabinet1.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet1.TabIndex = 90
        Me.TextBox_DS2246_cabinet1.Text = "1"
        Me.TextBox_DS2246_cabinet1.Visible = False
        '
        'TextBox_DS2246_cabinet6
        '
        Me.TextBox_DS2246_cabinet6.Location = New System.Drawing.Point(539, 186)
        Me.TextBox_DS2246_cabinet6.Name = "TextBox_DS2246_cabinet6"
        Me.TextBox_DS2246_cabinet6.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS2246_cabinet6.TabIndex = 95
        Me.TextBox_DS2246_cabinet6.Text = "1"
        Me.TextBox_DS2246_cabinet6.Visible = False
        '
        'TextBox_DS2246_cabinet5
        '
        Me.TextBox_DS2246_cabinet5.Location = New System.Drawing.Point(540, 157)
        Me.TextBox_DS2246_cabinet5.Name = "TextBox_DS2246_cabinet5"
        Me.TextBox_DS2246_cabinet5.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet5.TabIndex = 94
        Me.TextBox_DS2246_cabinet5.Text = "1"
        Me.TextBox_DS2246_cabinet5.Visible = False
        '
        'TextBox_DS2246_cabinet4
        '
        Me.TextBox_DS2246_cabinet4.Location = New System.Drawing.Point(541, 125)
        Me.TextBox_DS2246_cabinet4.Name = "TextBox_DS2246_cabinet4"
        Me.TextBox_DS2246_cabinet4.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet4.TabIndex = 93
        Me.TextBox_DS2246_cabinet4.Text = "1"
        Me.TextBox_DS2246_cabinet4.Visible = False
        '
        'TextBox_DS2246_cabinet3
        '
        Me.TextBox_DS2246_cabinet3.Location = New System.Drawing.Point(541, 99)
        Me.TextBox_DS2246_cabinet3.Name = "TextBox_DS2246_cabinet3"
        Me.TextBox_DS2246_cabinet3.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_DS2246_cabinet3.TabIndex = 92
        Me.TextBox_DS2246_cabinet3.Text = "1"
        Me.TextBox_DS2246_cabinet3.Visible = False
        '
        'TextBox_DS2246_cabinet2
        '
        Me.TextBox_DS2246_cabinet2.Location = New System.Drawing.Point(542, 70)
        Me.TextBox_DS2246_cabinet2.Name = "TextBox_DS2246_cabinet2"
        Me.TextBox_DS2246_cabinet2.Size = New System.Drawing.Size(60, 22)
        Me.TextBox_DS2246_cabinet2.TabIndex = 91
        Me.TextBox_DS2246_cabinet2.Text = "1"
        Me.TextBox_DS2246_cabinet2.Visible = False
        '
        'TabPageAdv_DS4486
        '
        Me.TabPageAdv_DS4486.Controls.Add(Me.gbxDS4486)
        Me.TabPageAdv_DS4486.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_DS4486.Name = "TabPageAdv_DS4486"
        Me.TabPageAdv_DS4486.Size = New System.Drawing.Size(745, 459)
        Me.TabPageAdv_DS4486.TabIndex = 3
        Me.TabPageAdv_DS4486.TabVisible = False
        Me.TabPageAdv_DS4486.Text = "DS4486"
        Me.TabPageAdv_DS4486.ThemesEnabled = False
        '
        'gbxDS4486
        '
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_AssignShelfId)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_10)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_9)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_8)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_7)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_6)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_5)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_4)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_3)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_2)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_ShelfId_1)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_10)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_10)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_10)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_10)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_10)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_10)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_10)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_9)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_9)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_9)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_9)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_9)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_9)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_9)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_8)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_8)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_8)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_8)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_8)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_8)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_8)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_7)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_7)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_7)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_7)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_7)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_7)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_7)
        Me.gbxDS4486.Controls.Add(Me.gbxDS4486_CabinetType)
        Me.gbxDS4486.Controls.Add(Me.gbxDS4486_CabinetShortcut)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_1)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_Status)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_1)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_QuickLinks)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_QuickLink3000MSATA)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_Clear)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_6)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_5)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_4)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_3)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_Clear_2)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_AddStack)
        Me.gbxDS4486.Controls.Add(Me.btnDS4486_ClearDiskTypes)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_6)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_5)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_4)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_3)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_2)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId_1)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_6)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_6)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_6)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_6)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_5)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_5)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_5)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_5)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_4)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_4)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_4)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_4)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_3)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_3)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_3)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_3)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_2)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Cabinet_2)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_2)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_2)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_Slot_1)
        Me.gbxDS4486.Controls.Add(Me.nudDS4486_DiskCount_1)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_ShelfId)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_Slot)
        Me.gbxDS4486.Controls.Add(Me.cboDS4486_DiskType_1)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_DiskType)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_Cabinet)
        Me.gbxDS4486.Controls.Add(Me.lblDS4486_DiskCount)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_1)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_6)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_5)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_4)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_3)
        Me.gbxDS4486.Controls.Add(Me.txtDS4486_Cabinet_2)
        Me.gbxDS4486.Location = New System.Drawing.Point(5, 4)
        Me.gbxDS4486.Name = "gbxDS4486"
        Me.gbxDS4486.Size = New System.Drawing.Size(724, 403)
        Me.gbxDS4486.TabIndex = 54
        Me.gbxDS4486.TabStop = False
        Me.gbxDS4486.Text = "Disk Shelf Stack"
        '
        'btnDS4486_AssignShelfId
        '
        Me.btnDS4486_AssignShelfId.Location = New System.Drawing.Point(19, 288)
        Me.btnDS4486_AssignShelfId.Name = "btnDS4486_AssignShelfId"
        Me.btnDS4486_AssignShelfId.Size = New System.Drawing.Size(119, 29)
        Me.btnDS4486_AssignShelfId.TabIndex = 134
        Me.btnDS4486_AssignShelfId.Text = "Assign ShelfId"
        Me.btnDS4486_AssignShelfId.UseVisualStyleBackColor = True
        '
        'nudDS4486_ShelfId_10
        '
        Me.nudDS4486_ShelfId_10.Location = New System.Drawing.Point(297, 301)
        Me.nudDS4486_ShelfId_10.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_10.Name = "nudDS4486_ShelfId_10"
        Me.nudDS4486_ShelfId_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_10.TabIndex = 133
        Me.nudDS4486_ShelfId_10.Value = New Decimal(New Integer() {19, 0, 0, 0})
        '
        'nudDS4486_ShelfId_9
        '
        Me.nudDS4486_ShelfId_9.Location = New System.Drawing.Point(297, 273)
        Me.nudDS4486_ShelfId_9.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_9.Name = "nudDS4486_ShelfId_9"
        Me.nudDS4486_ShelfId_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_9.TabIndex = 132
        Me.nudDS4486_ShelfId_9.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'nudDS4486_ShelfId_8
        '
        Me.nudDS4486_ShelfId_8.Location = New System.Drawing.Point(297, 244)
        Me.nudDS4486_ShelfId_8.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_8.Name = "nudDS4486_ShelfId_8"
        Me.nudDS4486_ShelfId_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_8.TabIndex = 131
        Me.nudDS4486_ShelfId_8.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'nudDS4486_ShelfId_7
        '
        Me.nudDS4486_ShelfId_7.Location = New System.Drawing.Point(297, 214)
        Me.nudDS4486_ShelfId_7.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_7.Name = "nudDS4486_ShelfId_7"
        Me.nudDS4486_ShelfId_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_7.TabIndex = 130
        Me.nudDS4486_ShelfId_7.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'nudDS4486_ShelfId_6
        '
        Me.nudDS4486_ShelfId_6.Location = New System.Drawing.Point(297, 185)
        Me.nudDS4486_ShelfId_6.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_6.Name = "nudDS4486_ShelfId_6"
        Me.nudDS4486_ShelfId_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_6.TabIndex = 129
        Me.nudDS4486_ShelfId_6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'nudDS4486_ShelfId_5
        '
        Me.nudDS4486_ShelfId_5.Location = New System.Drawing.Point(297, 155)
        Me.nudDS4486_ShelfId_5.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_5.Name = "nudDS4486_ShelfId_5"
        Me.nudDS4486_ShelfId_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_5.TabIndex = 128
        Me.nudDS4486_ShelfId_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
    End Sub

End Class
