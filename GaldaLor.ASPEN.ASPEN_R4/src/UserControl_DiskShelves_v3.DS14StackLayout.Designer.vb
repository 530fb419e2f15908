Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'ComboBox_Controllers
        '
        Me.ComboBox_Controllers.IgnoreThemeBackground = True
        Me.ComboBox_Controllers.Location = New System.Drawing.Point(10, 18)
        Me.ComboBox_Controllers.Name = "ComboBox_Controllers"
        Me.ComboBox_Controllers.Size = New System.Drawing.Size(308, 23)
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
        Me.GroupBox_Stack.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_Stack.Name = "GroupBox_Stack"
        Me.GroupBox_Stack.Size = New System.Drawing.Size(724, 300)
        Me.GroupBox_Stack.TabIndex = 51
        Me.GroupBox_Stack.TabStop = False
        Me.GroupBox_Stack.Text = "Disk Shelf Stack"

        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RB_CabinetType)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 71)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(141, 45)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cabinet Type"

        '
        'RB_CabinetType
        '
        Me.RB_CabinetType.AutoSize = True
        Me.RB_CabinetType.Checked = True
        Me.RB_CabinetType.Location = New System.Drawing.Point(7, 19)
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
        Me.GroupBox7.Location = New System.Drawing.Point(10, 123)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(141, 83)
        Me.GroupBox7.TabIndex = 56
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Cabinet Shortcut"
        '
        'Button_CabinetBottom
        '
        Me.Button_CabinetBottom.Location = New System.Drawing.Point(7, 50)
        Me.Button_CabinetBottom.Name = "Button_CabinetBottom"
        Me.Button_CabinetBottom.Size = New System.Drawing.Size(66, 29)
        Me.Button_CabinetBottom.TabIndex = 66
        Me.Button_CabinetBottom.Text = "Bottom"
        Me.Button_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.Button_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U ca" & _
        "binet.")
        Me.Button_CabinetBottom.UseVisualStyleBackColor = True
        '
        'Button_CabinetTop
        '
        Me.Button_CabinetTop.Location = New System.Drawing.Point(7, 20)
        Me.Button_CabinetTop.Name = "Button_CabinetTop"
        Me.Button_CabinetTop.Size = New System.Drawing.Size(66, 29)
        Me.Button_CabinetTop.TabIndex = 65
        Me.Button_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.Button_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabin" & _
        "et.")
        Me.Button_CabinetTop.UseVisualStyleBackColor = True
        '
        'Button_Decrement_Cab
        '
        Me.Button_Decrement_Cab.Location = New System.Drawing.Point(80, 50)
        Me.Button_Decrement_Cab.Name = "Button_Decrement_Cab"
        Me.Button_Decrement_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_Decrement_Cab.TabIndex = 64
        Me.Button_Decrement_Cab.Text = "Cab -"
        Me.Button_Decrement_Cab.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_Decrement_Cab.UseVisualStyleBackColor = True
        '
        'Button_Increment_Cab
        '
        Me.Button_Increment_Cab.Location = New System.Drawing.Point(80, 20)
        Me.Button_Increment_Cab.Name = "Button_Increment_Cab"
        Me.Button_Increment_Cab.Size = New System.Drawing.Size(50, 29)
        Me.Button_Increment_Cab.TabIndex = 26
        Me.Button_Increment_Cab.Text = "Cab +"
        Me.Button_Increment_Cab.UseVisualStyleBackColor = True
        '
        'NumericUpDown_Cabinet_1
        '
        Me.NumericUpDown_Cabinet_1.Location = New System.Drawing.Point(551, 40)
        Me.NumericUpDown_Cabinet_1.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_1.Name = "NumericUpDown_Cabinet_1"
        Me.NumericUpDown_Cabinet_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_1.TabIndex = 31
        Me.NumericUpDown_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox_StackLocation
        '
        Me.GroupBox_StackLocation.Controls.Add(Me.RadioButton_Location_B)
        Me.GroupBox_StackLocation.Controls.Add(Me.RadioButton_Location_A)
        Me.GroupBox_StackLocation.Location = New System.Drawing.Point(10, 211)
        Me.GroupBox_StackLocation.Name = "GroupBox_StackLocation"
        Me.GroupBox_StackLocation.Size = New System.Drawing.Size(141, 77)
        Me.GroupBox_StackLocation.TabIndex = 88
        Me.GroupBox_StackLocation.TabStop = False
        Me.GroupBox_StackLocation.Text = "Stack Location"
        Me.GroupBox_StackLocation.Visible = False
        '
        'RadioButton_Location_B
        '
        Me.RadioButton_Location_B.AutoSize = True
        Me.RadioButton_Location_B.Location = New System.Drawing.Point(7, 51)
        Me.RadioButton_Location_B.Name = "RadioButton_Location_B"
        Me.RadioButton_Location_B.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton_Location_B.TabIndex = 1
        Me.RadioButton_Location_B.Text = "Location B"
        Me.RadioButton_Location_B.UseVisualStyleBackColor = True
        '
        'RadioButton_Location_A
        '
        Me.RadioButton_Location_A.AutoSize = True
        Me.RadioButton_Location_A.Location = New System.Drawing.Point(7, 23)
        Me.RadioButton_Location_A.Name = "RadioButton_Location_A"
        Me.RadioButton_Location_A.Size = New System.Drawing.Size(76, 17)
        Me.RadioButton_Location_A.TabIndex = 0
        Me.RadioButton_Location_A.Text = "Location A"
        Me.RadioButton_Location_A.UseVisualStyleBackColor = True
        '
        'Label_Status
        '
        Me.Label_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status.Location = New System.Drawing.Point(167, 241)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(506, 23)
        Me.Label_Status.TabIndex = 88
        Me.Label_Status.Text = "Status:"
        '
        'GroupBox_StackType
        '
        Me.GroupBox_StackType.Controls.Add(Me.RadioButton_ATA)
        Me.GroupBox_StackType.Controls.Add(Me.RadioButton_FC)
        Me.GroupBox_StackType.Location = New System.Drawing.Point(10, 19)
        Me.GroupBox_StackType.Name = "GroupBox_StackType"
        Me.GroupBox_StackType.Size = New System.Drawing.Size(141, 47)
        Me.GroupBox_StackType.TabIndex = 87
        Me.GroupBox_StackType.TabStop = False
        Me.GroupBox_StackType.Text = "Stack Type"
        '
        'RadioButton_ATA
        '
        Me.RadioButton_ATA.AutoSize = True
        Me.RadioButton_ATA.Location = New System.Drawing.Point(66, 18)
        Me.RadioButton_ATA.Name = "RadioButton_ATA"
        Me.RadioButton_ATA.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton_ATA.TabIndex = 1
        Me.RadioButton_ATA.Text = "ATA"
        Me.RadioButton_ATA.UseVisualStyleBackColor = True
        '
        'RadioButton_FC
        '
        Me.RadioButton_FC.AutoSize = True
        Me.RadioButton_FC.Location = New System.Drawing.Point(7, 18)
        Me.RadioButton_FC.Name = "RadioButton_FC"
        Me.RadioButton_FC.Size = New System.Drawing.Size(38, 17)
        Me.RadioButton_FC.TabIndex = 0
        Me.RadioButton_FC.Text = "FC"
        Me.RadioButton_FC.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf1
        '
        Me.Button_ClearShelf1.Location = New System.Drawing.Point(663, 38)
        Me.Button_ClearShelf1.Name = "Button_ClearShelf1"
        Me.Button_ClearShelf1.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf1.TabIndex = 73
        Me.Button_ClearShelf1.Text = "X"
        Me.Button_ClearShelf1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(155, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 16)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Quick Links"
        '
        'Label_1000ATA
        '
        Me.Label_1000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_1000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_1000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_1000ATA.Location = New System.Drawing.Point(178, 184)
        Me.Label_1000ATA.Name = "Label_1000ATA"
        Me.Label_1000ATA.Size = New System.Drawing.Size(119, 21)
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
        Me.Label_750ATA.Location = New System.Drawing.Point(178, 155)
        Me.Label_750ATA.Name = "Label_750ATA"
        Me.Label_750ATA.Size = New System.Drawing.Size(119, 21)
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
        Me.Label_500ATA.Location = New System.Drawing.Point(178, 126)
        Me.Label_500ATA.Name = "Label_500ATA"
        Me.Label_500ATA.Size = New System.Drawing.Size(119, 21)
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
        Me.Label_450FC.Location = New System.Drawing.Point(178, 101)
        Me.Label_450FC.Name = "Label_450FC"
        Me.Label_450FC.Size = New System.Drawing.Size(119, 21)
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
        Me.Label_300FC.Location = New System.Drawing.Point(178, 72)
        Me.Label_300FC.Name = "Label_300FC"
        Me.Label_300FC.Size = New System.Drawing.Size(119, 21)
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
        Me.Label_144FC.Location = New System.Drawing.Point(178, 44)
        Me.Label_144FC.Name = "Label_144FC"
        Me.Label_144FC.Size = New System.Drawing.Size(119, 21)
        Me.Label_144FC.TabIndex = 80
        Me.Label_144FC.Tag = "144FC15K"
        Me.Label_144FC.Text = "144FC 15k RPM"
        Me.Label_144FC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_144FC, "Drag onto a disk type slot or click to fill in.")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(660, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 16)
        Me.Label1.TabIndex = 79
        Me.Label1.Text = "Clear"
        '
        'Button_ClearShelf6
        '
        Me.Button_ClearShelf6.Location = New System.Drawing.Point(663, 177)
        Me.Button_ClearShelf6.Name = "Button_ClearShelf6"
        Me.Button_ClearShelf6.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf6.TabIndex = 78
        Me.Button_ClearShelf6.Text = "X"
        Me.Button_ClearShelf6.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf5
        '
        Me.Button_ClearShelf5.Location = New System.Drawing.Point(663, 149)
        Me.Button_ClearShelf5.Name = "Button_ClearShelf5"
        Me.Button_ClearShelf5.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf5.TabIndex = 77
        Me.Button_ClearShelf5.Text = "X"
        Me.Button_ClearShelf5.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf4
        '
        Me.Button_ClearShelf4.Location = New System.Drawing.Point(663, 122)
        Me.Button_ClearShelf4.Name = "Button_ClearShelf4"
        Me.Button_ClearShelf4.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf4.TabIndex = 76
        Me.Button_ClearShelf4.Text = "X"
        Me.Button_ClearShelf4.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf3
        '
        Me.Button_ClearShelf3.Location = New System.Drawing.Point(663, 94)
        Me.Button_ClearShelf3.Name = "Button_ClearShelf3"
        Me.Button_ClearShelf3.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf3.TabIndex = 75
        Me.Button_ClearShelf3.Text = "X"
        Me.Button_ClearShelf3.UseVisualStyleBackColor = True
        '
        'Button_ClearShelf2
        '
        Me.Button_ClearShelf2.Location = New System.Drawing.Point(663, 66)
        Me.Button_ClearShelf2.Name = "Button_ClearShelf2"
        Me.Button_ClearShelf2.Size = New System.Drawing.Size(26, 29)
        Me.Button_ClearShelf2.TabIndex = 74
        Me.Button_ClearShelf2.Text = "X"
        Me.Button_ClearShelf2.UseVisualStyleBackColor = True
        '
        'Button_AddStack
        '
        Me.Button_AddStack.Location = New System.Drawing.Point(586, 208)
        Me.Button_AddStack.Name = "Button_AddStack"
        Me.Button_AddStack.Size = New System.Drawing.Size(87, 29)
        Me.Button_AddStack.TabIndex = 29
        Me.Button_AddStack.Text = "Add Stack"
        Me.Button_AddStack.UseVisualStyleBackColor = True
        '
        'Button_ClearDiskTypes
        '
        Me.Button_ClearDiskTypes.Location = New System.Drawing.Point(460, 208)
        Me.Button_ClearDiskTypes.Name = "Button_ClearDiskTypes"
        Me.Button_ClearDiskTypes.Size = New System.Drawing.Size(118, 29)
        Me.Button_ClearDiskTypes.TabIndex = 65
        Me.Button_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.Button_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'Label_ShelfID6
        '
        Me.Label_ShelfID6.AutoSize = True
        Me.Label_ShelfID6.Location = New System.Drawing.Point(317, 184)
        Me.Label_ShelfID6.Name = "Label_ShelfID6"
        Me.Label_ShelfID6.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID6.TabIndex = 63
        Me.Label_ShelfID6.Text = "6"
        '
        'Label_ShelfID5
        '
        Me.Label_ShelfID5.AutoSize = True
        Me.Label_ShelfID5.Location = New System.Drawing.Point(317, 155)
        Me.Label_ShelfID5.Name = "Label_ShelfID5"
        Me.Label_ShelfID5.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID5.TabIndex = 62
        Me.Label_ShelfID5.Text = "5"
        '
        'Label_ShelfID4
        '
        Me.Label_ShelfID4.AutoSize = True
        Me.Label_ShelfID4.Location = New System.Drawing.Point(317, 127)
        Me.Label_ShelfID4.Name = "Label_ShelfID4"
        Me.Label_ShelfID4.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID4.TabIndex = 61
        Me.Label_ShelfID4.Text = "4"
        '
        'Label_ShelfID3
        '
        Me.Label_ShelfID3.AutoSize = True
        Me.Label_ShelfID3.Location = New System.Drawing.Point(317, 101)
        Me.Label_ShelfID3.Name = "Label_ShelfID3"
        Me.Label_ShelfID3.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID3.TabIndex = 60
        Me.Label_ShelfID3.Text = "3"
        '
        'Label_ShelfID2
        '
        Me.Label_ShelfID2.AutoSize = True
        Me.Label_ShelfID2.Location = New System.Drawing.Point(317, 73)
        Me.Label_ShelfID2.Name = "Label_ShelfID2"
        Me.Label_ShelfID2.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID2.TabIndex = 59
        Me.Label_ShelfID2.Text = "2"
        '
        'Label_ShelfID1
        '
        Me.Label_ShelfID1.AutoSize = True
        Me.Label_ShelfID1.Location = New System.Drawing.Point(317, 44)
        Me.Label_ShelfID1.Name = "Label_ShelfID1"
        Me.Label_ShelfID1.Size = New System.Drawing.Size(15, 16)
        Me.Label_ShelfID1.TabIndex = 58
        Me.Label_ShelfID1.Text = "1"
        '
        'NumericUpDown_Slot_6
        '
        Me.NumericUpDown_Slot_6.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_6.Location = New System.Drawing.Point(607, 180)
        Me.NumericUpDown_Slot_6.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_6.Name = "NumericUpDown_Slot_6"
        Me.NumericUpDown_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_6.TabIndex = 57
        Me.NumericUpDown_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_6
        '
        Me.NumericUpDown_Cabinet_6.Location = New System.Drawing.Point(551, 180)
        Me.NumericUpDown_Cabinet_6.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_6.Name = "NumericUpDown_Cabinet_6"
        Me.NumericUpDown_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_6.TabIndex = 56
        Me.NumericUpDown_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_6
        '
        Me.NumericUpDown_DiskCount_6.Location = New System.Drawing.Point(480, 180)
        Me.NumericUpDown_DiskCount_6.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_6.Name = "NumericUpDown_DiskCount_6"
        Me.NumericUpDown_DiskCount_6.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_6.TabIndex = 55
        Me.NumericUpDown_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_6.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_6
        '
        Me.ComboBox_DiskType_6.AllowDrop = True
        Me.ComboBox_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_6.FormattingEnabled = True
        Me.ComboBox_DiskType_6.Location = New System.Drawing.Point(348, 180)
        Me.ComboBox_DiskType_6.Name = "ComboBox_DiskType_6"
        Me.ComboBox_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_6.TabIndex = 54
        '
        'NumericUpDown_Slot_5
        '
        Me.NumericUpDown_Slot_5.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_5.Location = New System.Drawing.Point(607, 151)
        Me.NumericUpDown_Slot_5.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_5.Name = "NumericUpDown_Slot_5"
        Me.NumericUpDown_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_5.TabIndex = 53
        Me.NumericUpDown_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_5
        '
        Me.NumericUpDown_Cabinet_5.Location = New System.Drawing.Point(551, 155)
        Me.NumericUpDown_Cabinet_5.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_5.Name = "NumericUpDown_Cabinet_5"
        Me.NumericUpDown_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_5.TabIndex = 52
        Me.NumericUpDown_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_5
        '
        Me.NumericUpDown_DiskCount_5.Location = New System.Drawing.Point(480, 151)
        Me.NumericUpDown_DiskCount_5.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_5.Name = "NumericUpDown_DiskCount_5"
        Me.NumericUpDown_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_5.TabIndex = 51
        Me.NumericUpDown_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_5
        '
        Me.ComboBox_DiskType_5.AllowDrop = True
        Me.ComboBox_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_5.FormattingEnabled = True
        Me.ComboBox_DiskType_5.Location = New System.Drawing.Point(348, 151)
        Me.ComboBox_DiskType_5.Name = "ComboBox_DiskType_5"
        Me.ComboBox_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_5.TabIndex = 50
        '
        'NumericUpDown_Slot_4
        '
        Me.NumericUpDown_Slot_4.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_4.Location = New System.Drawing.Point(607, 123)
        Me.NumericUpDown_Slot_4.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_4.Name = "NumericUpDown_Slot_4"
        Me.NumericUpDown_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_4.TabIndex = 49
        Me.NumericUpDown_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_4
        '
        Me.NumericUpDown_Cabinet_4.Location = New System.Drawing.Point(551, 123)
        Me.NumericUpDown_Cabinet_4.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_4.Name = "NumericUpDown_Cabinet_4"
        Me.NumericUpDown_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_4.TabIndex = 48
        Me.NumericUpDown_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_4
        '
        Me.NumericUpDown_DiskCount_4.Location = New System.Drawing.Point(480, 123)
        Me.NumericUpDown_DiskCount_4.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_4.Name = "NumericUpDown_DiskCount_4"
        Me.NumericUpDown_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_4.TabIndex = 47
        Me.NumericUpDown_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_4.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_4
        '
        Me.ComboBox_DiskType_4.AllowDrop = True
        Me.ComboBox_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_4.FormattingEnabled = True
        Me.ComboBox_DiskType_4.Location = New System.Drawing.Point(348, 123)
        Me.ComboBox_DiskType_4.Name = "ComboBox_DiskType_4"
        Me.ComboBox_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_4.TabIndex = 46
        '
        'NumericUpDown_Slot_3
        '
        Me.NumericUpDown_Slot_3.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_3.Location = New System.Drawing.Point(607, 97)
        Me.NumericUpDown_Slot_3.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_3.Name = "NumericUpDown_Slot_3"
        Me.NumericUpDown_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_3.TabIndex = 45
        Me.NumericUpDown_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_3
        '
        Me.NumericUpDown_Cabinet_3.Location = New System.Drawing.Point(551, 97)
        Me.NumericUpDown_Cabinet_3.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_3.Name = "NumericUpDown_Cabinet_3"
        Me.NumericUpDown_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_3.TabIndex = 44
        Me.NumericUpDown_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_3
        '
        Me.NumericUpDown_DiskCount_3.Location = New System.Drawing.Point(480, 97)
        Me.NumericUpDown_DiskCount_3.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_3.Name = "NumericUpDown_DiskCount_3"
        Me.NumericUpDown_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_3.TabIndex = 43
        Me.NumericUpDown_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_3.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_3
        '
        Me.ComboBox_DiskType_3.AllowDrop = True
        Me.ComboBox_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_3.FormattingEnabled = True
        Me.ComboBox_DiskType_3.Location = New System.Drawing.Point(348, 97)
        Me.ComboBox_DiskType_3.Name = "ComboBox_DiskType_3"
        Me.ComboBox_DiskType_3.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_3.TabIndex = 42
        '
        'NumericUpDown_Slot_2
        '
        Me.NumericUpDown_Slot_2.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_2.Location = New System.Drawing.Point(607, 69)
        Me.NumericUpDown_Slot_2.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_2.Name = "NumericUpDown_Slot_2"
        Me.NumericUpDown_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_2.TabIndex = 41
        Me.NumericUpDown_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_Cabinet_2
        '
        Me.NumericUpDown_Cabinet_2.Location = New System.Drawing.Point(551, 69)
        Me.NumericUpDown_Cabinet_2.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Cabinet_2.Name = "NumericUpDown_Cabinet_2"
        Me.NumericUpDown_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Cabinet_2.TabIndex = 40
        Me.NumericUpDown_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown_DiskCount_2
        '
        Me.NumericUpDown_DiskCount_2.Location = New System.Drawing.Point(480, 69)
        Me.NumericUpDown_DiskCount_2.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_2.Name = "NumericUpDown_DiskCount_2"
        Me.NumericUpDown_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_2.TabIndex = 39
        Me.NumericUpDown_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_2.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'ComboBox_DiskType_2
        '
        Me.ComboBox_DiskType_2.AllowDrop = True
        Me.ComboBox_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_2.FormattingEnabled = True
        Me.ComboBox_DiskType_2.Location = New System.Drawing.Point(348, 69)
        Me.ComboBox_DiskType_2.Name = "ComboBox_DiskType_2"
        Me.ComboBox_DiskType_2.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_2.TabIndex = 38
        '
        'NumericUpDown_Slot_1
        '
        Me.NumericUpDown_Slot_1.Increment = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDown_Slot_1.Location = New System.Drawing.Point(607, 40)
        Me.NumericUpDown_Slot_1.Maximum = New Decimal(New Integer() {41, 0, 0, 0})
        Me.NumericUpDown_Slot_1.Name = "NumericUpDown_Slot_1"
        Me.NumericUpDown_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_Slot_1.TabIndex = 32
        Me.NumericUpDown_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumericUpDown_DiskCount_1
        '
        Me.NumericUpDown_DiskCount_1.Location = New System.Drawing.Point(480, 40)
        Me.NumericUpDown_DiskCount_1.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.NumericUpDown_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDown_DiskCount_1.Name = "NumericUpDown_DiskCount_1"
        Me.NumericUpDown_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DiskCount_1.TabIndex = 30
        Me.NumericUpDown_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_DiskCount_1.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(289, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 16)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Shelf ID"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(613, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 16)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "Slot"
        '
        'ComboBox_DiskType_1
        '
        Me.ComboBox_DiskType_1.AllowDrop = True
        Me.ComboBox_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DiskType_1.FormattingEnabled = True
        Me.ComboBox_DiskType_1.Location = New System.Drawing.Point(348, 40)
        Me.ComboBox_DiskType_1.Name = "ComboBox_DiskType_1"
        Me.ComboBox_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.ComboBox_DiskType_1.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(348, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 16)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Disk Type"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(548, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(52, 16)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Cabinet"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(480, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 32)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'TextBox_cabinet1
        '
        Me.TextBox_cabinet1.Location = New System.Drawing.Point(537, 40)
        Me.TextBox_cabinet1.Name = "TextBox_cabinet1"
        Me.TextBox_cabinet1.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_cabinet1.TabIndex = 90
        Me.TextBox_cabinet1.Text = "1"
        Me.TextBox_cabinet1.Visible = False
        '
        'TextBox_cabinet6
        '
        Me.TextBox_cabinet6.Location = New System.Drawing.Point(535, 181)
        Me.TextBox_cabinet6.Name = "TextBox_cabinet6"
        Me.TextBox_cabinet6.Size = New System.Drawing.Size(65, 22)
        Me.TextBox_cabinet6.TabIndex = 95
        Me.TextBox_cabinet6.Text = "1"
        Me.TextBox_cabinet6.Visible = False
        '
        'TextBox_cabinet5
        '
        Me.TextBox_cabinet5.Location = New System.Drawing.Point(536, 153)
        Me.TextBox_cabinet5.Name = "TextBox_cabinet5"
        Me.TextBox_cabinet5.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_cabinet5.TabIndex = 94
        Me.TextBox_cabinet5.Text = "1"
        Me.TextBox_cabinet5.Visible = False
        '
        'TextBox_cabinet4
        '
        Me.TextBox_cabinet4.Location = New System.Drawing.Point(537, 122)
        Me.TextBox_cabinet4.Name = "TextBox_cabinet4"
        Me.TextBox_cabinet4.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_cabinet4.TabIndex = 93
        Me.TextBox_cabinet4.Text = "1"
        Me.TextBox_cabinet4.Visible = False
        '
        'TextBox_cabinet3
        '
        Me.TextBox_cabinet3.Location = New System.Drawing.Point(537, 98)
        Me.TextBox_cabinet3.Name = "TextBox_cabinet3"
        Me.TextBox_cabinet3.Size = New System.Drawing.Size(62, 22)
        Me.TextBox_cabinet3.TabIndex = 92
        Me.TextBox_cabinet3.Text = "1"
        Me.TextBox_cabinet3.Visible = False
        '
        'TextBox_cabinet2
        '
        Me.TextBox_cabinet2.Location = New System.Drawing.Point(538, 69)
        Me.TextBox_cabinet2.Name = "TextBox_cabinet2"
        Me.TextBox_cabinet2.Size = New System.Drawing.Size(60, 22)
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
        Me.Label_InAPort.Size = New System.Drawing.Size(49, 21)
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
        Me.Label_InBPort.Location = New System.Drawing.Point(173, 3)
        Me.Label_InBPort.Name = "Label_InBPort"
        Me.Label_InBPort.Size = New System.Drawing.Size(49, 21)
        Me.Label_InBPort.TabIndex = 88
        Me.Label_InBPort.Tag = "In B"
        Me.Label_InBPort.Text = "In B"

    End Sub
End Class
