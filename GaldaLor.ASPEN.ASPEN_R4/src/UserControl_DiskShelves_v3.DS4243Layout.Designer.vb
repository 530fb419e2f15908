Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'NumericUpDown_DS4243_ShelfId_7
        '
        Me.NumericUpDown_DS4243_ShelfId_7.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_7.Name = "NumericUpDown_DS4243_ShelfId_7"
        Me.NumericUpDown_DS4243_ShelfId_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_7.TabIndex = 130
        Me.NumericUpDown_DS4243_ShelfId_7.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_6
        '
        Me.NumericUpDown_DS4243_ShelfId_6.Location = New System.Drawing.Point(297, 185)
        Me.NumericUpDown_DS4243_ShelfId_6.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_6.Name = "NumericUpDown_DS4243_ShelfId_6"
        Me.NumericUpDown_DS4243_ShelfId_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_6.TabIndex = 129
        Me.NumericUpDown_DS4243_ShelfId_6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_5
        '
        Me.NumericUpDown_DS4243_ShelfId_5.Location = New System.Drawing.Point(297, 155)
        Me.NumericUpDown_DS4243_ShelfId_5.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_5.Name = "NumericUpDown_DS4243_ShelfId_5"
        Me.NumericUpDown_DS4243_ShelfId_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_5.TabIndex = 128
        Me.NumericUpDown_DS4243_ShelfId_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_4
        '
        Me.NumericUpDown_DS4243_ShelfId_4.Location = New System.Drawing.Point(297, 126)
        Me.NumericUpDown_DS4243_ShelfId_4.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_4.Name = "NumericUpDown_DS4243_ShelfId_4"
        Me.NumericUpDown_DS4243_ShelfId_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_4.TabIndex = 127
        Me.NumericUpDown_DS4243_ShelfId_4.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_3
        '
        Me.NumericUpDown_DS4243_ShelfId_3.Location = New System.Drawing.Point(297, 99)
        Me.NumericUpDown_DS4243_ShelfId_3.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_3.Name = "NumericUpDown_DS4243_ShelfId_3"
        Me.NumericUpDown_DS4243_ShelfId_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_3.TabIndex = 126
        Me.NumericUpDown_DS4243_ShelfId_3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_2
        '
        Me.NumericUpDown_DS4243_ShelfId_2.Location = New System.Drawing.Point(297, 70)
        Me.NumericUpDown_DS4243_ShelfId_2.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_2.Name = "NumericUpDown_DS4243_ShelfId_2"
        Me.NumericUpDown_DS4243_ShelfId_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_2.TabIndex = 125
        Me.NumericUpDown_DS4243_ShelfId_2.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'NumericUpDown_DS4243_ShelfId_1
        '
        Me.NumericUpDown_DS4243_ShelfId_1.Location = New System.Drawing.Point(297, 39)
        Me.NumericUpDown_DS4243_ShelfId_1.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_1.Name = "NumericUpDown_DS4243_ShelfId_1"
        Me.NumericUpDown_DS4243_ShelfId_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_1.TabIndex = 124
        Me.NumericUpDown_DS4243_ShelfId_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Button_DS4243_ClearShelf10
        '
        Me.Button_DS4243_ClearShelf10.Location = New System.Drawing.Point(667, 299)
        Me.Button_DS4243_ClearShelf10.Name = "Button_DS4243_ClearShelf10"
        Me.Button_DS4243_ClearShelf10.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf10.TabIndex = 122
        Me.Button_DS4243_ClearShelf10.Text = "X"
        Me.Button_DS4243_ClearShelf10.UseVisualStyleBackColor = True
        '
        'Label_DS4243_ShelfID10
        '
        Me.Label_DS4243_ShelfID10.AutoSize = True
        Me.Label_DS4243_ShelfID10.Location = New System.Drawing.Point(321, 304)
        Me.Label_DS4243_ShelfID10.Name = "Label_DS4243_ShelfID10"
        Me.Label_DS4243_ShelfID10.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID10.TabIndex = 121
        Me.Label_DS4243_ShelfID10.Text = "09"
        '
        'NumericUpDown_DS4243_Slot_10
        '
        Me.NumericUpDown_DS4243_Slot_10.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_10.Location = New System.Drawing.Point(611, 301)
        Me.NumericUpDown_DS4243_Slot_10.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_10.Name = "NumericUpDown_DS4243_Slot_10"
        Me.NumericUpDown_DS4243_Slot_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_10.TabIndex = 120
        Me.NumericUpDown_DS4243_Slot_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_10
        '
        Me.NumericUpDown_DS4243_Cabinet_10.Location = New System.Drawing.Point(555, 301)
        Me.NumericUpDown_DS4243_Cabinet_10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_10.Name = "NumericUpDown_DS4243_Cabinet_10"
        Me.NumericUpDown_DS4243_Cabinet_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_10.TabIndex = 119
        Me.NumericUpDown_DS4243_Cabinet_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_10
        '
        Me.NumericUpDown_DS4243_DiskCount_10.Location = New System.Drawing.Point(484, 301)
        Me.NumericUpDown_DS4243_DiskCount_10.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_10.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_10.Name = "NumericUpDown_DS4243_DiskCount_10"
        Me.NumericUpDown_DS4243_DiskCount_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_10.TabIndex = 118
        Me.NumericUpDown_DS4243_DiskCount_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_10.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_10
        '
        Me.ComboBox_DS4243_DiskType_10.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_10.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_10.Location = New System.Drawing.Point(352, 301)
        Me.ComboBox_DS4243_DiskType_10.Name = "ComboBox_DS4243_DiskType_10"
        Me.ComboBox_DS4243_DiskType_10.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_10.TabIndex = 117
        '
        'TextBox_DS4243_cabinet10
        '
        Me.TextBox_DS4243_cabinet10.Location = New System.Drawing.Point(539, 302)
        Me.TextBox_DS4243_cabinet10.Name = "TextBox_DS4243_cabinet10"
        Me.TextBox_DS4243_cabinet10.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS4243_cabinet10.TabIndex = 123
        Me.TextBox_DS4243_cabinet10.Text = "1"
        Me.TextBox_DS4243_cabinet10.Visible = False
        '
        'Button_DS4243_ClearShelf9
        '
        Me.Button_DS4243_ClearShelf9.Location = New System.Drawing.Point(667, 270)
        Me.Button_DS4243_ClearShelf9.Name = "Button_DS4243_ClearShelf9"
        Me.Button_DS4243_ClearShelf9.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf9.TabIndex = 115
        Me.Button_DS4243_ClearShelf9.Text = "X"
        Me.Button_DS4243_ClearShelf9.UseVisualStyleBackColor = True
        '
        'Label_DS4243_ShelfID9
        '
        Me.Label_DS4243_ShelfID9.AutoSize = True
        Me.Label_DS4243_ShelfID9.Location = New System.Drawing.Point(321, 276)
        Me.Label_DS4243_ShelfID9.Name = "Label_DS4243_ShelfID9"
        Me.Label_DS4243_ShelfID9.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID9.TabIndex = 114
        Me.Label_DS4243_ShelfID9.Text = "08"
        '
        'NumericUpDown_DS4243_Slot_9
        '
        Me.NumericUpDown_DS4243_Slot_9.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_9.Location = New System.Drawing.Point(611, 273)
        Me.NumericUpDown_DS4243_Slot_9.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_9.Name = "NumericUpDown_DS4243_Slot_9"
        Me.NumericUpDown_DS4243_Slot_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_9.TabIndex = 113
        Me.NumericUpDown_DS4243_Slot_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_9
        '
        Me.NumericUpDown_DS4243_Cabinet_9.Location = New System.Drawing.Point(555, 273)
        Me.NumericUpDown_DS4243_Cabinet_9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_9.Name = "NumericUpDown_DS4243_Cabinet_9"
        Me.NumericUpDown_DS4243_Cabinet_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_9.TabIndex = 112
        Me.NumericUpDown_DS4243_Cabinet_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_9
        '
        Me.NumericUpDown_DS4243_DiskCount_9.Location = New System.Drawing.Point(484, 273)
        Me.NumericUpDown_DS4243_DiskCount_9.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_9.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_9.Name = "NumericUpDown_DS4243_DiskCount_9"
        Me.NumericUpDown_DS4243_DiskCount_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_9.TabIndex = 111
        Me.NumericUpDown_DS4243_DiskCount_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_9.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_9
        '
        Me.ComboBox_DS4243_DiskType_9.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_9.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_9.Location = New System.Drawing.Point(352, 273)
        Me.ComboBox_DS4243_DiskType_9.Name = "ComboBox_DS4243_DiskType_9"
        Me.ComboBox_DS4243_DiskType_9.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_9.TabIndex = 110
        '
        'TextBox_DS4243_cabinet9
        '
        Me.TextBox_DS4243_cabinet9.Location = New System.Drawing.Point(539, 274)
        Me.TextBox_DS4243_cabinet9.Name = "TextBox_DS4243_cabinet9"
        Me.TextBox_DS4243_cabinet9.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS4243_cabinet9.TabIndex = 116
        Me.TextBox_DS4243_cabinet9.Text = "1"
        Me.TextBox_DS4243_cabinet9.Visible = False
        '
        'Button_DS4243_ClearShelf8
        '
        Me.Button_DS4243_ClearShelf8.Location = New System.Drawing.Point(667, 241)
        Me.Button_DS4243_ClearShelf8.Name = "Button_DS4243_ClearShelf8"
        Me.Button_DS4243_ClearShelf8.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf8.TabIndex = 108
        Me.Button_DS4243_ClearShelf8.Text = "X"
        Me.Button_DS4243_ClearShelf8.UseVisualStyleBackColor = True
        '
        'Label_DS4243_ShelfID8
        '
        Me.Label_DS4243_ShelfID8.AutoSize = True
        Me.Label_DS4243_ShelfID8.Location = New System.Drawing.Point(321, 247)
        Me.Label_DS4243_ShelfID8.Name = "Label_DS4243_ShelfID8"
        Me.Label_DS4243_ShelfID8.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID8.TabIndex = 107
        Me.Label_DS4243_ShelfID8.Text = "07"
        '
        'NumericUpDown_DS4243_Slot_8
        '
        Me.NumericUpDown_DS4243_Slot_8.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_8.Location = New System.Drawing.Point(611, 244)
        Me.NumericUpDown_DS4243_Slot_8.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_8.Name = "NumericUpDown_DS4243_Slot_8"
        Me.NumericUpDown_DS4243_Slot_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_8.TabIndex = 106
        Me.NumericUpDown_DS4243_Slot_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_8
        '
        Me.NumericUpDown_DS4243_Cabinet_8.Location = New System.Drawing.Point(555, 244)
        Me.NumericUpDown_DS4243_Cabinet_8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_8.Name = "NumericUpDown_DS4243_Cabinet_8"
        Me.NumericUpDown_DS4243_Cabinet_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_8.TabIndex = 105
        Me.NumericUpDown_DS4243_Cabinet_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_8
        '
        Me.NumericUpDown_DS4243_DiskCount_8.Location = New System.Drawing.Point(484, 244)
        Me.NumericUpDown_DS4243_DiskCount_8.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_8.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_8.Name = "NumericUpDown_DS4243_DiskCount_8"
        Me.NumericUpDown_DS4243_DiskCount_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_8.TabIndex = 104
        Me.NumericUpDown_DS4243_DiskCount_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_8.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_8
        '
        Me.ComboBox_DS4243_DiskType_8.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_8.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_8.Location = New System.Drawing.Point(352, 244)
        Me.ComboBox_DS4243_DiskType_8.Name = "ComboBox_DS4243_DiskType_8"
        Me.ComboBox_DS4243_DiskType_8.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_8.TabIndex = 103
        '
        'TextBox_DS4243_cabinet8
        '
        Me.TextBox_DS4243_cabinet8.Location = New System.Drawing.Point(539, 245)
        Me.TextBox_DS4243_cabinet8.Name = "TextBox_DS4243_cabinet8"
        Me.TextBox_DS4243_cabinet8.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS4243_cabinet8.TabIndex = 109
        Me.TextBox_DS4243_cabinet8.Text = "1"
        Me.TextBox_DS4243_cabinet8.Visible = False
        '
        'Button_DS4243_ClearShelf7
        '
        Me.Button_DS4243_ClearShelf7.Location = New System.Drawing.Point(667, 212)
        Me.Button_DS4243_ClearShelf7.Name = "Button_DS4243_ClearShelf7"
        Me.Button_DS4243_ClearShelf7.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf7.TabIndex = 101
        Me.Button_DS4243_ClearShelf7.Text = "X"
        Me.Button_DS4243_ClearShelf7.UseVisualStyleBackColor = True
        '
        'Label_DS4243_ShelfID7
        '
        Me.Label_DS4243_ShelfID7.AutoSize = True
        Me.Label_DS4243_ShelfID7.Location = New System.Drawing.Point(321, 218)
        Me.Label_DS4243_ShelfID7.Name = "Label_DS4243_ShelfID7"
        Me.Label_DS4243_ShelfID7.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID7.TabIndex = 100
        Me.Label_DS4243_ShelfID7.Text = "06"
        '
        'NumericUpDown_DS4243_Slot_7
        '
        Me.NumericUpDown_DS4243_Slot_7.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_7.Location = New System.Drawing.Point(611, 214)
        Me.NumericUpDown_DS4243_Slot_7.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_7.Name = "NumericUpDown_DS4243_Slot_7"
        Me.NumericUpDown_DS4243_Slot_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_7.TabIndex = 99
        Me.NumericUpDown_DS4243_Slot_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_7
        '
        Me.NumericUpDown_DS4243_Cabinet_7.Location = New System.Drawing.Point(555, 214)
        Me.NumericUpDown_DS4243_Cabinet_7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_7.Name = "NumericUpDown_DS4243_Cabinet_7"
        Me.NumericUpDown_DS4243_Cabinet_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_7.TabIndex = 98
        Me.NumericUpDown_DS4243_Cabinet_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_7
        '
        Me.NumericUpDown_DS4243_DiskCount_7.Location = New System.Drawing.Point(484, 214)
        Me.NumericUpDown_DS4243_DiskCount_7.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_7.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_7.Name = "NumericUpDown_DS4243_DiskCount_7"
        Me.NumericUpDown_DS4243_DiskCount_7.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_7.TabIndex = 97
        Me.NumericUpDown_DS4243_DiskCount_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_7.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_7
        '
        Me.ComboBox_DS4243_DiskType_7.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_7.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_7.Location = New System.Drawing.Point(352, 214)
        Me.ComboBox_DS4243_DiskType_7.Name = "ComboBox_DS4243_DiskType_7"
        Me.ComboBox_DS4243_DiskType_7.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_7.TabIndex = 96
        '
        'TextBox_DS4243_cabinet7
        '
        Me.TextBox_DS4243_cabinet7.Location = New System.Drawing.Point(539, 216)
        Me.TextBox_DS4243_cabinet7.Name = "TextBox_DS4243_cabinet7"
        Me.TextBox_DS4243_cabinet7.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_DS4243_cabinet7.TabIndex = 102
        Me.TextBox_DS4243_cabinet7.Text = "1"
        Me.TextBox_DS4243_cabinet7.Visible = False
        '
        'GroupBox_DS4243_CabinetType
        '
        Me.GroupBox_DS4243_CabinetType.Controls.Add(Me.RB_DS4243_CabinetType)
        Me.GroupBox_DS4243_CabinetType.Location = New System.Drawing.Point(7, 18)
        Me.GroupBox_DS4243_CabinetType.Name = "GroupBox_DS4243_CabinetType"
        Me.GroupBox_DS4243_CabinetType.Size = New System.Drawing.Size(141, 48)
        Me.GroupBox_DS4243_CabinetType.TabIndex = 89
        Me.GroupBox_DS4243_CabinetType.TabStop = False
        Me.GroupBox_DS4243_CabinetType.Text = "Cabinet Type"
        '
        'RB_DS4243_CabinetType
        '
        Me.RB_DS4243_CabinetType.AutoSize = True
        Me.RB_DS4243_CabinetType.Checked = True
        Me.RB_DS4243_CabinetType.Location = New System.Drawing.Point(7, 19)
        Me.RB_DS4243_CabinetType.Name = "RB_DS4243_CabinetType"
        Me.RB_DS4243_CabinetType.Size = New System.Drawing.Size(100, 17)
        Me.RB_DS4243_CabinetType.TabIndex = 0
        Me.RB_DS4243_CabinetType.TabStop = True
        Me.RB_DS4243_CabinetType.Text = "GaldaLor Cabinet"
        Me.RB_DS4243_CabinetType.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button_DS4243_CabinetBottom)
        Me.GroupBox8.Controls.Add(Me.Button_DS4243_CabinetTop)
        Me.GroupBox8.Controls.Add(Me.Button_DS4243_Decrement_Cab)
        Me.GroupBox8.Controls.Add(Me.Button_DS4243_Increment_Cab)
        Me.GroupBox8.Location = New System.Drawing.Point(7, 70)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(141, 95)
        Me.GroupBox8.TabIndex = 56
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Cabinet Shortcut"
        '
        'Button_DS4243_Decrement_Cab
        '
        Me.Button_DS4243_Decrement_Cab.Location = New System.Drawing.Point(80, 54)
        Me.Button_DS4243_Decrement_Cab.Name = "Button_DS4243_Decrement_Cab"
        Me.Button_DS4243_Decrement_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_DS4243_Decrement_Cab.TabIndex = 64
        Me.Button_DS4243_Decrement_Cab.Text = "Cab -"
        Me.Button_DS4243_Decrement_Cab.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DS4243_Decrement_Cab.UseVisualStyleBackColor = True
        '
        'Button_DS4243_Increment_Cab
        '
        Me.Button_DS4243_Increment_Cab.Location = New System.Drawing.Point(80, 23)
        Me.Button_DS4243_Increment_Cab.Name = "Button_DS4243_Increment_Cab"
        Me.Button_DS4243_Increment_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_DS4243_Increment_Cab.TabIndex = 26
        Me.Button_DS4243_Increment_Cab.Text = "Cab +"
        Me.Button_DS4243_Increment_Cab.UseVisualStyleBackColor = True
        '
        'NumericUpDown_DS4243_Cabinet_1
        '
        Me.NumericUpDown_DS4243_Cabinet_1.Location = New System.Drawing.Point(555, 39)
        Me.NumericUpDown_DS4243_Cabinet_1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_1.Name = "NumericUpDown_DS4243_Cabinet_1"
        Me.NumericUpDown_DS4243_Cabinet_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_1.TabIndex = 31
        Me.NumericUpDown_DS4243_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_DS4243_Status
        '
        Me.Label_DS4243_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_DS4243_Status.Location = New System.Drawing.Point(171, 363)
        Me.Label_DS4243_Status.Name = "Label_DS4243_Status"
        Me.Label_DS4243_Status.Size = New System.Drawing.Size(506, 23)
        Me.Label_DS4243_Status.TabIndex = 88
        Me.Label_DS4243_Status.Text = "Status:"
        '
        'Button_DS4243_ClearShelf1
        '
        Me.Button_DS4243_ClearShelf1.Location = New System.Drawing.Point(667, 37)
        Me.Button_DS4243_ClearShelf1.Name = "Button_DS4243_ClearShelf1"
        Me.Button_DS4243_ClearShelf1.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf1.TabIndex = 73
        Me.Button_DS4243_ClearShelf1.Text = "X"
        Me.Button_DS4243_ClearShelf1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 169)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 16)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "Quick Links"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(664, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 16)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "Clear"
        '
        'Button_DS4243_ClearShelf6
        '
        Me.Button_DS4243_ClearShelf6.Location = New System.Drawing.Point(667, 182)
        Me.Button_DS4243_ClearShelf6.Name = "Button_DS4243_ClearShelf6"
        Me.Button_DS4243_ClearShelf6.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf6.TabIndex = 78
        Me.Button_DS4243_ClearShelf6.Text = "X"
        Me.Button_DS4243_ClearShelf6.UseVisualStyleBackColor = True
        '
        'Button_DS4243_ClearShelf5
        '
        Me.Button_DS4243_ClearShelf5.Location = New System.Drawing.Point(667, 153)
        Me.Button_DS4243_ClearShelf5.Name = "Button_DS4243_ClearShelf5"
        Me.Button_DS4243_ClearShelf5.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf5.TabIndex = 77
        Me.Button_DS4243_ClearShelf5.Text = "X"
        Me.Button_DS4243_ClearShelf5.UseVisualStyleBackColor = True
        '
        'Button_DS4243_ClearShelf4
        '
        Me.Button_DS4243_ClearShelf4.Location = New System.Drawing.Point(667, 125)
        Me.Button_DS4243_ClearShelf4.Name = "Button_DS4243_ClearShelf4"
        Me.Button_DS4243_ClearShelf4.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf4.TabIndex = 76
        Me.Button_DS4243_ClearShelf4.Text = "X"
        Me.Button_DS4243_ClearShelf4.UseVisualStyleBackColor = True
        '
        'Button_DS4243_ClearShelf3
        '
        Me.Button_DS4243_ClearShelf3.Location = New System.Drawing.Point(667, 96)
        Me.Button_DS4243_ClearShelf3.Name = "Button_DS4243_ClearShelf3"
        Me.Button_DS4243_ClearShelf3.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf3.TabIndex = 75
        Me.Button_DS4243_ClearShelf3.Text = "X"
        Me.Button_DS4243_ClearShelf3.UseVisualStyleBackColor = True
        '
        'Button_DS4243_ClearShelf2
        '
        Me.Button_DS4243_ClearShelf2.Location = New System.Drawing.Point(667, 67)
        Me.Button_DS4243_ClearShelf2.Name = "Button_DS4243_ClearShelf2"
        Me.Button_DS4243_ClearShelf2.Size = New System.Drawing.Size(26, 29)
        Me.Button_DS4243_ClearShelf2.TabIndex = 74
        Me.Button_DS4243_ClearShelf2.Text = "X"
        Me.Button_DS4243_ClearShelf2.UseVisualStyleBackColor = True
        '
        'Button_DS4243_AddStack
        '
        Me.Button_DS4243_AddStack.Location = New System.Drawing.Point(590, 329)
        Me.Button_DS4243_AddStack.Name = "Button_DS4243_AddStack"
        Me.Button_DS4243_AddStack.Size = New System.Drawing.Size(87, 29)
        Me.Button_DS4243_AddStack.TabIndex = 29
        Me.Button_DS4243_AddStack.Text = "Add Stack"
        Me.Button_DS4243_AddStack.UseVisualStyleBackColor = True
        '
        'Button_DS4243_ClearDiskTypes
        '
        Me.Button_DS4243_ClearDiskTypes.Location = New System.Drawing.Point(464, 329)
        Me.Button_DS4243_ClearDiskTypes.Name = "Button_DS4243_ClearDiskTypes"
        Me.Button_DS4243_ClearDiskTypes.Size = New System.Drawing.Size(118, 29)
        Me.Button_DS4243_ClearDiskTypes.TabIndex = 65
        Me.Button_DS4243_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.Button_DS4243_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_DS4243_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'Label_DS4243_ShelfID6
        '
        Me.Label_DS4243_ShelfID6.AutoSize = True
        Me.Label_DS4243_ShelfID6.Location = New System.Drawing.Point(321, 189)
        Me.Label_DS4243_ShelfID6.Name = "Label_DS4243_ShelfID6"
        Me.Label_DS4243_ShelfID6.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID6.TabIndex = 63
        Me.Label_DS4243_ShelfID6.Text = "05"
        '
        'Label_DS4243_ShelfID5
        '
        Me.Label_DS4243_ShelfID5.AutoSize = True
        Me.Label_DS4243_ShelfID5.Location = New System.Drawing.Point(321, 159)
        Me.Label_DS4243_ShelfID5.Name = "Label_DS4243_ShelfID5"
        Me.Label_DS4243_ShelfID5.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID5.TabIndex = 62
        Me.Label_DS4243_ShelfID5.Text = "04"
        '
        'Label_DS4243_ShelfID4
        '
        Me.Label_DS4243_ShelfID4.AutoSize = True
        Me.Label_DS4243_ShelfID4.Location = New System.Drawing.Point(321, 130)
        Me.Label_DS4243_ShelfID4.Name = "Label_DS4243_ShelfID4"
        Me.Label_DS4243_ShelfID4.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID4.TabIndex = 61
        Me.Label_DS4243_ShelfID4.Text = "03"
        '
        'Label_DS4243_ShelfID3
        '
        Me.Label_DS4243_ShelfID3.AutoSize = True
        Me.Label_DS4243_ShelfID3.Location = New System.Drawing.Point(321, 103)
        Me.Label_DS4243_ShelfID3.Name = "Label_DS4243_ShelfID3"
        Me.Label_DS4243_ShelfID3.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID3.TabIndex = 60
        Me.Label_DS4243_ShelfID3.Text = "02"
        '
        'Label_DS4243_ShelfID2
        '
        Me.Label_DS4243_ShelfID2.AutoSize = True
        Me.Label_DS4243_ShelfID2.Location = New System.Drawing.Point(321, 74)
        Me.Label_DS4243_ShelfID2.Name = "Label_DS4243_ShelfID2"
        Me.Label_DS4243_ShelfID2.Size = New System.Drawing.Size(22, 16)
        Me.Label_DS4243_ShelfID2.TabIndex = 59
        Me.Label_DS4243_ShelfID2.Text = "01"
        '
        'Label_DS4243_ShelfID1
        '
        Me.Label_DS4243_ShelfID1.AutoSize = True
        Me.Label_DS4243_ShelfID1.Location = New System.Drawing.Point(321, 43)
        Me.Label_DS4243_ShelfID1.Name = "Label_DS4243_ShelfID1"
        Me.Label_DS4243_ShelfID1.Size = New System.Drawing.Size(15, 16)
        Me.Label_DS4243_ShelfID1.TabIndex = 58
        Me.Label_DS4243_ShelfID1.Text = "0"
        '
        'NumericUpDown_DS4243_Slot_6
        '
        Me.NumericUpDown_DS4243_Slot_6.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_6.Location = New System.Drawing.Point(611, 185)
        Me.NumericUpDown_DS4243_Slot_6.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_6.Name = "NumericUpDown_DS4243_Slot_6"
        Me.NumericUpDown_DS4243_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_6.TabIndex = 57
        Me.NumericUpDown_DS4243_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_6
        '
        Me.NumericUpDown_DS4243_Cabinet_6.Location = New System.Drawing.Point(555, 185)
        Me.NumericUpDown_DS4243_Cabinet_6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_6.Name = "NumericUpDown_DS4243_Cabinet_6"
        Me.NumericUpDown_DS4243_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_6.TabIndex = 56
        Me.NumericUpDown_DS4243_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_6
        '
        Me.NumericUpDown_DS4243_DiskCount_6.Location = New System.Drawing.Point(484, 185)
        Me.NumericUpDown_DS4243_DiskCount_6.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_6.Name = "NumericUpDown_DS4243_DiskCount_6"
        Me.NumericUpDown_DS4243_DiskCount_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_6.TabIndex = 55
        Me.NumericUpDown_DS4243_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_6.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_6
        '
        Me.ComboBox_DS4243_DiskType_6.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_6.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_6.Location = New System.Drawing.Point(352, 185)
        Me.ComboBox_DS4243_DiskType_6.Name = "ComboBox_DS4243_DiskType_6"
        Me.ComboBox_DS4243_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_6.TabIndex = 54
        '
        'NumericUpDown_DS4243_Slot_5
        '
        Me.NumericUpDown_DS4243_Slot_5.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_5.Location = New System.Drawing.Point(611, 155)
        Me.NumericUpDown_DS4243_Slot_5.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_5.Name = "NumericUpDown_DS4243_Slot_5"
        Me.NumericUpDown_DS4243_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_5.TabIndex = 53
        Me.NumericUpDown_DS4243_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_5
        '
        Me.NumericUpDown_DS4243_Cabinet_5.Location = New System.Drawing.Point(555, 159)
        Me.NumericUpDown_DS4243_Cabinet_5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_5.Name = "NumericUpDown_DS4243_Cabinet_5"
        Me.NumericUpDown_DS4243_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_5.TabIndex = 52
        Me.NumericUpDown_DS4243_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_5
        '
        Me.NumericUpDown_DS4243_DiskCount_5.Location = New System.Drawing.Point(484, 155)
        Me.NumericUpDown_DS4243_DiskCount_5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_5.Name = "NumericUpDown_DS4243_DiskCount_5"
        Me.NumericUpDown_DS4243_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_5.TabIndex = 51
        Me.NumericUpDown_DS4243_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_5.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_5
        '
        Me.ComboBox_DS4243_DiskType_5.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_5.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_5.Location = New System.Drawing.Point(352, 155)
        Me.ComboBox_DS4243_DiskType_5.Name = "ComboBox_DS4243_DiskType_5"
        Me.ComboBox_DS4243_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_5.TabIndex = 50
        '
        'NumericUpDown_DS4243_Slot_4
        '
        Me.NumericUpDown_DS4243_Slot_4.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_4.Location = New System.Drawing.Point(611, 126)
        Me.NumericUpDown_DS4243_Slot_4.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_4.Name = "NumericUpDown_DS4243_Slot_4"
        Me.NumericUpDown_DS4243_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_4.TabIndex = 49
        Me.NumericUpDown_DS4243_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_4
        '
        Me.NumericUpDown_DS4243_Cabinet_4.Location = New System.Drawing.Point(555, 126)
        Me.NumericUpDown_DS4243_Cabinet_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_4.Name = "NumericUpDown_DS4243_Cabinet_4"
        Me.NumericUpDown_DS4243_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_4.TabIndex = 48
        Me.NumericUpDown_DS4243_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DS4243_DiskCount_4
        '
        Me.NumericUpDown_DS4243_DiskCount_4.Location = New System.Drawing.Point(484, 126)
        Me.NumericUpDown_DS4243_DiskCount_4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DS4243_DiskCount_4.Name = "NumericUpDown_DS4243_DiskCount_4"
        Me.NumericUpDown_DS4243_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_DiskCount_4.TabIndex = 47
        Me.NumericUpDown_DS4243_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DS4243_DiskCount_4.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'ComboBox_DS4243_DiskType_4
        '
        Me.ComboBox_DS4243_DiskType_4.AllowDrop = True
        Me.ComboBox_DS4243_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DS4243_DiskType_4.FormattingEnabled = True
        Me.ComboBox_DS4243_DiskType_4.Location = New System.Drawing.Point(352, 126)
        Me.ComboBox_DS4243_DiskType_4.Name = "ComboBox_DS4243_DiskType_4"
        Me.ComboBox_DS4243_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DS4243_DiskType_4.TabIndex = 46
        '
        'NumericUpDown_DS4243_Slot_3
        '
        Me.NumericUpDown_DS4243_Slot_3.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_3.Location = New System.Drawing.Point(611, 99)
        Me.NumericUpDown_DS4243_Slot_3.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NumericUpDown_DS4243_Slot_3.Name = "NumericUpDown_DS4243_Slot_3"
        Me.NumericUpDown_DS4243_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Slot_3.TabIndex = 45
        Me.NumericUpDown_DS4243_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DS4243_Cabinet_3
        '
        Me.NumericUpDown_DS4243_Cabinet_3.Location = New System.Drawing.Point(555, 99)
        Me.NumericUpDown_DS4243_Cabinet_3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_DS4243_Cabinet_3.Name = "NumericUpDown_DS4243_Cabinet_3"
        Me.NumericUpDown_DS4243_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_Cabinet_3.TabIndex = 44
        Me.NumericUpDown_DS4243_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    End Sub
End Class
