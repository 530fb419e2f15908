Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'nudDS4486_ShelfId_4
        '
        Me.nudDS4486_ShelfId_4.Location = New System.Drawing.Point(297, 126)
        Me.nudDS4486_ShelfId_4.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_4.Name = "nudDS4486_ShelfId_4"
        Me.nudDS4486_ShelfId_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_4.TabIndex = 127
        Me.nudDS4486_ShelfId_4.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'nudDS4486_ShelfId_3
        '
        Me.nudDS4486_ShelfId_3.Location = New System.Drawing.Point(297, 99)
        Me.nudDS4486_ShelfId_3.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_3.Name = "nudDS4486_ShelfId_3"
        Me.nudDS4486_ShelfId_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_3.TabIndex = 126
        Me.nudDS4486_ShelfId_3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nudDS4486_ShelfId_2
        '
        Me.nudDS4486_ShelfId_2.Location = New System.Drawing.Point(297, 70)
        Me.nudDS4486_ShelfId_2.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_2.Name = "nudDS4486_ShelfId_2"
        Me.nudDS4486_ShelfId_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_2.TabIndex = 125
        Me.nudDS4486_ShelfId_2.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'nudDS4486_ShelfId_1
        '
        Me.nudDS4486_ShelfId_1.Location = New System.Drawing.Point(297, 39)
        Me.nudDS4486_ShelfId_1.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4486_ShelfId_1.Name = "nudDS4486_ShelfId_1"
        Me.nudDS4486_ShelfId_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_ShelfId_1.TabIndex = 124
        Me.nudDS4486_ShelfId_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btnDS4486_Clear_10
        '
        Me.btnDS4486_Clear_10.Location = New System.Drawing.Point(667, 299)
        Me.btnDS4486_Clear_10.Name = "btnDS4486_Clear_10"
        Me.btnDS4486_Clear_10.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_10.TabIndex = 122
        Me.btnDS4486_Clear_10.Text = "X"
        Me.btnDS4486_Clear_10.UseVisualStyleBackColor = True
        '
        'lblDS4486_ShelfId_10
        '
        Me.lblDS4486_ShelfId_10.AutoSize = True
        Me.lblDS4486_ShelfId_10.Location = New System.Drawing.Point(321, 304)
        Me.lblDS4486_ShelfId_10.Name = "lblDS4486_ShelfId_10"
        Me.lblDS4486_ShelfId_10.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_10.TabIndex = 121
        Me.lblDS4486_ShelfId_10.Text = "09"
        '
        'nudDS4486_Slot_10
        '
        Me.nudDS4486_Slot_10.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_10.Location = New System.Drawing.Point(611, 301)
        Me.nudDS4486_Slot_10.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_10.Name = "nudDS4486_Slot_10"
        Me.nudDS4486_Slot_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_10.TabIndex = 120
        Me.nudDS4486_Slot_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_10
        '
        Me.nudDS4486_Cabinet_10.Location = New System.Drawing.Point(555, 301)
        Me.nudDS4486_Cabinet_10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_10.Name = "nudDS4486_Cabinet_10"
        Me.nudDS4486_Cabinet_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_10.TabIndex = 119
        Me.nudDS4486_Cabinet_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_10
        '
        Me.nudDS4486_DiskCount_10.Location = New System.Drawing.Point(484, 301)
        Me.nudDS4486_DiskCount_10.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_10.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_10.Name = "nudDS4486_DiskCount_10"
        Me.nudDS4486_DiskCount_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_10.TabIndex = 118
        Me.nudDS4486_DiskCount_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_10.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_10
        '
        Me.cboDS4486_DiskType_10.AllowDrop = True
        Me.cboDS4486_DiskType_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_10.FormattingEnabled = True
        Me.cboDS4486_DiskType_10.Location = New System.Drawing.Point(352, 301)
        Me.cboDS4486_DiskType_10.Name = "cboDS4486_DiskType_10"
        Me.cboDS4486_DiskType_10.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_10.TabIndex = 117
        '
        'txtDS4486_Cabinet_10
        '
        Me.txtDS4486_Cabinet_10.Location = New System.Drawing.Point(539, 302)
        Me.txtDS4486_Cabinet_10.Name = "txtDS4486_Cabinet_10"
        Me.txtDS4486_Cabinet_10.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4486_Cabinet_10.TabIndex = 123
        Me.txtDS4486_Cabinet_10.Text = "1"
        Me.txtDS4486_Cabinet_10.Visible = False
        '
        'btnDS4486_Clear_9
        '
        Me.btnDS4486_Clear_9.Location = New System.Drawing.Point(667, 270)
        Me.btnDS4486_Clear_9.Name = "btnDS4486_Clear_9"
        Me.btnDS4486_Clear_9.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_9.TabIndex = 115
        Me.btnDS4486_Clear_9.Text = "X"
        Me.btnDS4486_Clear_9.UseVisualStyleBackColor = True
        '
        'lblDS4486_ShelfId_9
        '
        Me.lblDS4486_ShelfId_9.AutoSize = True
        Me.lblDS4486_ShelfId_9.Location = New System.Drawing.Point(321, 276)
        Me.lblDS4486_ShelfId_9.Name = "lblDS4486_ShelfId_9"
        Me.lblDS4486_ShelfId_9.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_9.TabIndex = 114
        Me.lblDS4486_ShelfId_9.Text = "08"
        '
        'nudDS4486_Slot_9
        '
        Me.nudDS4486_Slot_9.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_9.Location = New System.Drawing.Point(611, 273)
        Me.nudDS4486_Slot_9.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_9.Name = "nudDS4486_Slot_9"
        Me.nudDS4486_Slot_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_9.TabIndex = 113
        Me.nudDS4486_Slot_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_9
        '
        Me.nudDS4486_Cabinet_9.Location = New System.Drawing.Point(555, 273)
        Me.nudDS4486_Cabinet_9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_9.Name = "nudDS4486_Cabinet_9"
        Me.nudDS4486_Cabinet_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_9.TabIndex = 112
        Me.nudDS4486_Cabinet_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_9
        '
        Me.nudDS4486_DiskCount_9.Location = New System.Drawing.Point(484, 273)
        Me.nudDS4486_DiskCount_9.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_9.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_9.Name = "nudDS4486_DiskCount_9"
        Me.nudDS4486_DiskCount_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_9.TabIndex = 111
        Me.nudDS4486_DiskCount_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_9.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_9
        '
        Me.cboDS4486_DiskType_9.AllowDrop = True
        Me.cboDS4486_DiskType_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_9.FormattingEnabled = True
        Me.cboDS4486_DiskType_9.Location = New System.Drawing.Point(352, 273)
        Me.cboDS4486_DiskType_9.Name = "cboDS4486_DiskType_9"
        Me.cboDS4486_DiskType_9.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_9.TabIndex = 110
        '
        'txtDS4486_Cabinet_9
        '
        Me.txtDS4486_Cabinet_9.Location = New System.Drawing.Point(539, 274)
        Me.txtDS4486_Cabinet_9.Name = "txtDS4486_Cabinet_9"
        Me.txtDS4486_Cabinet_9.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4486_Cabinet_9.TabIndex = 116
        Me.txtDS4486_Cabinet_9.Text = "1"
        Me.txtDS4486_Cabinet_9.Visible = False
        '
        'btnDS4486_Clear_8
        '
        Me.btnDS4486_Clear_8.Location = New System.Drawing.Point(667, 241)
        Me.btnDS4486_Clear_8.Name = "btnDS4486_Clear_8"
        Me.btnDS4486_Clear_8.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_8.TabIndex = 108
        Me.btnDS4486_Clear_8.Text = "X"
        Me.btnDS4486_Clear_8.UseVisualStyleBackColor = True
        '
        'lblDS4486_ShelfId_8
        '
        Me.lblDS4486_ShelfId_8.AutoSize = True
        Me.lblDS4486_ShelfId_8.Location = New System.Drawing.Point(321, 247)
        Me.lblDS4486_ShelfId_8.Name = "lblDS4486_ShelfId_8"
        Me.lblDS4486_ShelfId_8.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_8.TabIndex = 107
        Me.lblDS4486_ShelfId_8.Text = "07"
        '
        'nudDS4486_Slot_8
        '
        Me.nudDS4486_Slot_8.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_8.Location = New System.Drawing.Point(611, 244)
        Me.nudDS4486_Slot_8.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_8.Name = "nudDS4486_Slot_8"
        Me.nudDS4486_Slot_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_8.TabIndex = 106
        Me.nudDS4486_Slot_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_8
        '
        Me.nudDS4486_Cabinet_8.Location = New System.Drawing.Point(555, 244)
        Me.nudDS4486_Cabinet_8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_8.Name = "nudDS4486_Cabinet_8"
        Me.nudDS4486_Cabinet_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_8.TabIndex = 105
        Me.nudDS4486_Cabinet_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_8
        '
        Me.nudDS4486_DiskCount_8.Location = New System.Drawing.Point(484, 244)
        Me.nudDS4486_DiskCount_8.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_8.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_8.Name = "nudDS4486_DiskCount_8"
        Me.nudDS4486_DiskCount_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_8.TabIndex = 104
        Me.nudDS4486_DiskCount_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_8.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_8
        '
        Me.cboDS4486_DiskType_8.AllowDrop = True
        Me.cboDS4486_DiskType_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_8.FormattingEnabled = True
        Me.cboDS4486_DiskType_8.Location = New System.Drawing.Point(352, 244)
        Me.cboDS4486_DiskType_8.Name = "cboDS4486_DiskType_8"
        Me.cboDS4486_DiskType_8.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_8.TabIndex = 103
        '
        'txtDS4486_Cabinet_8
        '
        Me.txtDS4486_Cabinet_8.Location = New System.Drawing.Point(539, 245)
        Me.txtDS4486_Cabinet_8.Name = "txtDS4486_Cabinet_8"
        Me.txtDS4486_Cabinet_8.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4486_Cabinet_8.TabIndex = 109
        Me.txtDS4486_Cabinet_8.Text = "1"
        Me.txtDS4486_Cabinet_8.Visible = False
        '
        'btnDS4486_Clear_7
        '
        Me.btnDS4486_Clear_7.Location = New System.Drawing.Point(667, 212)
        Me.btnDS4486_Clear_7.Name = "btnDS4486_Clear_7"
        Me.btnDS4486_Clear_7.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_7.TabIndex = 101
        Me.btnDS4486_Clear_7.Text = "X"
        Me.btnDS4486_Clear_7.UseVisualStyleBackColor = True
        '
        'lblDS4486_ShelfId_7
        '
        Me.lblDS4486_ShelfId_7.AutoSize = True
        Me.lblDS4486_ShelfId_7.Location = New System.Drawing.Point(321, 218)
        Me.lblDS4486_ShelfId_7.Name = "lblDS4486_ShelfId_7"
        Me.lblDS4486_ShelfId_7.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_7.TabIndex = 100
        Me.lblDS4486_ShelfId_7.Text = "06"
        '
        'nudDS4486_Slot_7
        '
        Me.nudDS4486_Slot_7.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_7.Location = New System.Drawing.Point(611, 214)
        Me.nudDS4486_Slot_7.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_7.Name = "nudDS4486_Slot_7"
        Me.nudDS4486_Slot_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_7.TabIndex = 99
        Me.nudDS4486_Slot_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_7
        '
        Me.nudDS4486_Cabinet_7.Location = New System.Drawing.Point(555, 214)
        Me.nudDS4486_Cabinet_7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_7.Name = "nudDS4486_Cabinet_7"
        Me.nudDS4486_Cabinet_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_7.TabIndex = 98
        Me.nudDS4486_Cabinet_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_7
        '
        Me.nudDS4486_DiskCount_7.Location = New System.Drawing.Point(484, 214)
        Me.nudDS4486_DiskCount_7.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_7.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_7.Name = "nudDS4486_DiskCount_7"
        Me.nudDS4486_DiskCount_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_7.TabIndex = 97
        Me.nudDS4486_DiskCount_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_7.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_7
        '
        Me.cboDS4486_DiskType_7.AllowDrop = True
        Me.cboDS4486_DiskType_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_7.FormattingEnabled = True
        Me.cboDS4486_DiskType_7.Location = New System.Drawing.Point(352, 214)
        Me.cboDS4486_DiskType_7.Name = "cboDS4486_DiskType_7"
        Me.cboDS4486_DiskType_7.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_7.TabIndex = 96
        '
        'txtDS4486_Cabinet_7
        '
        Me.txtDS4486_Cabinet_7.Location = New System.Drawing.Point(539, 215)
        Me.txtDS4486_Cabinet_7.Name = "txtDS4486_Cabinet_7"
        Me.txtDS4486_Cabinet_7.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4486_Cabinet_7.TabIndex = 102
        Me.txtDS4486_Cabinet_7.Text = "1"
        Me.txtDS4486_Cabinet_7.Visible = False
        '
        'gbxDS4486_CabinetType
        '
        Me.gbxDS4486_CabinetType.Controls.Add(Me.rdoDS4486_Cabinet)
        Me.gbxDS4486_CabinetType.Location = New System.Drawing.Point(7, 18)
        Me.gbxDS4486_CabinetType.Name = "gbxDS4486_CabinetType"
        Me.gbxDS4486_CabinetType.Size = New System.Drawing.Size(141, 48)
        Me.gbxDS4486_CabinetType.TabIndex = 89
        Me.gbxDS4486_CabinetType.TabStop = False
        Me.gbxDS4486_CabinetType.Text = "Cabinet Type"
        '
        'rdoDS4486_Cabinet
        '
        Me.rdoDS4486_Cabinet.AutoSize = True
        Me.rdoDS4486_Cabinet.Checked = True
        Me.rdoDS4486_Cabinet.Location = New System.Drawing.Point(7, 19)
        Me.rdoDS4486_Cabinet.Name = "rdoDS4486_Cabinet"
        Me.rdoDS4486_Cabinet.Size = New System.Drawing.Size(100, 17)
        Me.rdoDS4486_Cabinet.TabIndex = 0
        Me.rdoDS4486_Cabinet.TabStop = True
        Me.rdoDS4486_Cabinet.Text = "GaldaLor Cabinet"
        Me.rdoDS4486_Cabinet.UseVisualStyleBackColor = True
        '
        'gbxDS4486_CabinetShortcut
        '
        Me.gbxDS4486_CabinetShortcut.Controls.Add(Me.btnDS4486_CabinetBottom)
        Me.gbxDS4486_CabinetShortcut.Controls.Add(Me.btnDS4486_CabinetTop)
        Me.gbxDS4486_CabinetShortcut.Controls.Add(Me.btnDS4486_CabinetMinus)
        Me.gbxDS4486_CabinetShortcut.Controls.Add(Me.btnDS4486_CabinetPlus)
        Me.gbxDS4486_CabinetShortcut.Location = New System.Drawing.Point(7, 70)
        Me.gbxDS4486_CabinetShortcut.Name = "gbxDS4486_CabinetShortcut"
        Me.gbxDS4486_CabinetShortcut.Size = New System.Drawing.Size(141, 95)
        Me.gbxDS4486_CabinetShortcut.TabIndex = 56
        Me.gbxDS4486_CabinetShortcut.TabStop = False
        Me.gbxDS4486_CabinetShortcut.Text = "Cabinet Shortcut"
        '
        'btnDS4486_CabinetMinus
        '
        Me.btnDS4486_CabinetMinus.Location = New System.Drawing.Point(80, 54)
        Me.btnDS4486_CabinetMinus.Name = "btnDS4486_CabinetMinus"
        Me.btnDS4486_CabinetMinus.Size = New System.Drawing.Size(50, 29)
        Me.btnDS4486_CabinetMinus.TabIndex = 64
        Me.btnDS4486_CabinetMinus.Text = "Cab -"
        Me.btnDS4486_CabinetMinus.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnDS4486_CabinetMinus.UseVisualStyleBackColor = True
        '
        'btnDS4486_CabinetPlus
        '
        Me.btnDS4486_CabinetPlus.Location = New System.Drawing.Point(80, 23)
        Me.btnDS4486_CabinetPlus.Name = "btnDS4486_CabinetPlus"
        Me.btnDS4486_CabinetPlus.Size = New System.Drawing.Size(50, 29)
        Me.btnDS4486_CabinetPlus.TabIndex = 26
        Me.btnDS4486_CabinetPlus.Text = "Cab +"
        Me.btnDS4486_CabinetPlus.UseVisualStyleBackColor = True
        '
        'nudDS4486_Cabinet_1
        '
        Me.nudDS4486_Cabinet_1.Location = New System.Drawing.Point(555, 39)
        Me.nudDS4486_Cabinet_1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_1.Name = "nudDS4486_Cabinet_1"
        Me.nudDS4486_Cabinet_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_1.TabIndex = 31
        Me.nudDS4486_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDS4486_Status
        '
        Me.lblDS4486_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDS4486_Status.Location = New System.Drawing.Point(171, 363)
        Me.lblDS4486_Status.Name = "lblDS4486_Status"
        Me.lblDS4486_Status.Size = New System.Drawing.Size(506, 23)
        Me.lblDS4486_Status.TabIndex = 88
        Me.lblDS4486_Status.Text = "Status:"
        '
        'btnDS4486_Clear_1
        '
        Me.btnDS4486_Clear_1.Location = New System.Drawing.Point(667, 37)
        Me.btnDS4486_Clear_1.Name = "btnDS4486_Clear_1"
        Me.btnDS4486_Clear_1.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_1.TabIndex = 73
        Me.btnDS4486_Clear_1.Text = "X"
        Me.btnDS4486_Clear_1.UseVisualStyleBackColor = True
        '
        'lblDS4486_QuickLinks
        '
        Me.lblDS4486_QuickLinks.AutoSize = True
        Me.lblDS4486_QuickLinks.Location = New System.Drawing.Point(10, 169)
        Me.lblDS4486_QuickLinks.Name = "lblDS4486_QuickLinks"
        Me.lblDS4486_QuickLinks.Size = New System.Drawing.Size(77, 16)
        Me.lblDS4486_QuickLinks.TabIndex = 86
        Me.lblDS4486_QuickLinks.Text = "Quick Links"
        '
        'lblDS4486_Clear
        '
        Me.lblDS4486_Clear.AutoSize = True
        Me.lblDS4486_Clear.Location = New System.Drawing.Point(664, 18)
        Me.lblDS4486_Clear.Name = "lblDS4486_Clear"
        Me.lblDS4486_Clear.Size = New System.Drawing.Size(38, 16)
        Me.lblDS4486_Clear.TabIndex = 79
        Me.lblDS4486_Clear.Text = "Clear"
        '
        'btnDS4486_Clear_6
        '
        Me.btnDS4486_Clear_6.Location = New System.Drawing.Point(667, 182)
        Me.btnDS4486_Clear_6.Name = "btnDS4486_Clear_6"
        Me.btnDS4486_Clear_6.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_6.TabIndex = 78
        Me.btnDS4486_Clear_6.Text = "X"
        Me.btnDS4486_Clear_6.UseVisualStyleBackColor = True
        '
        'btnDS4486_Clear_5
        '
        Me.btnDS4486_Clear_5.Location = New System.Drawing.Point(667, 153)
        Me.btnDS4486_Clear_5.Name = "btnDS4486_Clear_5"
        Me.btnDS4486_Clear_5.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_5.TabIndex = 77
        Me.btnDS4486_Clear_5.Text = "X"
        Me.btnDS4486_Clear_5.UseVisualStyleBackColor = True
        '
        'btnDS4486_Clear_4
        '
        Me.btnDS4486_Clear_4.Location = New System.Drawing.Point(667, 125)
        Me.btnDS4486_Clear_4.Name = "btnDS4486_Clear_4"
        Me.btnDS4486_Clear_4.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_4.TabIndex = 76
        Me.btnDS4486_Clear_4.Text = "X"
        Me.btnDS4486_Clear_4.UseVisualStyleBackColor = True
        '
        'btnDS4486_Clear_3
        '
        Me.btnDS4486_Clear_3.Location = New System.Drawing.Point(667, 96)
        Me.btnDS4486_Clear_3.Name = "btnDS4486_Clear_3"
        Me.btnDS4486_Clear_3.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_3.TabIndex = 75
        Me.btnDS4486_Clear_3.Text = "X"
        Me.btnDS4486_Clear_3.UseVisualStyleBackColor = True
        '
        'btnDS4486_Clear_2
        '
        Me.btnDS4486_Clear_2.Location = New System.Drawing.Point(667, 67)
        Me.btnDS4486_Clear_2.Name = "btnDS4486_Clear_2"
        Me.btnDS4486_Clear_2.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4486_Clear_2.TabIndex = 74
        Me.btnDS4486_Clear_2.Text = "X"
        Me.btnDS4486_Clear_2.UseVisualStyleBackColor = True
        '
        'btnDS4486_AddStack
        '
        Me.btnDS4486_AddStack.Location = New System.Drawing.Point(590, 329)
        Me.btnDS4486_AddStack.Name = "btnDS4486_AddStack"
        Me.btnDS4486_AddStack.Size = New System.Drawing.Size(87, 29)
        Me.btnDS4486_AddStack.TabIndex = 29
        Me.btnDS4486_AddStack.Text = "Add Stack"
        Me.btnDS4486_AddStack.UseVisualStyleBackColor = True
        '
        'btnDS4486_ClearDiskTypes
        '
        Me.btnDS4486_ClearDiskTypes.Location = New System.Drawing.Point(464, 329)
        Me.btnDS4486_ClearDiskTypes.Name = "btnDS4486_ClearDiskTypes"
        Me.btnDS4486_ClearDiskTypes.Size = New System.Drawing.Size(118, 29)
        Me.btnDS4486_ClearDiskTypes.TabIndex = 65
        Me.btnDS4486_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.btnDS4486_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnDS4486_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'lblDS4486_ShelfId_6
        '
        Me.lblDS4486_ShelfId_6.AutoSize = True
        Me.lblDS4486_ShelfId_6.Location = New System.Drawing.Point(321, 189)
        Me.lblDS4486_ShelfId_6.Name = "lblDS4486_ShelfId_6"
        Me.lblDS4486_ShelfId_6.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_6.TabIndex = 63
        Me.lblDS4486_ShelfId_6.Text = "05"
        '
        'lblDS4486_ShelfId_5
        '
        Me.lblDS4486_ShelfId_5.AutoSize = True
        Me.lblDS4486_ShelfId_5.Location = New System.Drawing.Point(321, 159)
        Me.lblDS4486_ShelfId_5.Name = "lblDS4486_ShelfId_5"
        Me.lblDS4486_ShelfId_5.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_5.TabIndex = 62
        Me.lblDS4486_ShelfId_5.Text = "04"
        '
        'lblDS4486_ShelfId_4
        '
        Me.lblDS4486_ShelfId_4.AutoSize = True
        Me.lblDS4486_ShelfId_4.Location = New System.Drawing.Point(321, 130)
        Me.lblDS4486_ShelfId_4.Name = "lblDS4486_ShelfId_4"
        Me.lblDS4486_ShelfId_4.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_4.TabIndex = 61
        Me.lblDS4486_ShelfId_4.Text = "03"
        '
        'lblDS4486_ShelfId_3
        '
        Me.lblDS4486_ShelfId_3.AutoSize = True
        Me.lblDS4486_ShelfId_3.Location = New System.Drawing.Point(321, 103)
        Me.lblDS4486_ShelfId_3.Name = "lblDS4486_ShelfId_3"
        Me.lblDS4486_ShelfId_3.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_3.TabIndex = 60
        Me.lblDS4486_ShelfId_3.Text = "02"
        '
        'lblDS4486_ShelfId_2
        '
        Me.lblDS4486_ShelfId_2.AutoSize = True
        Me.lblDS4486_ShelfId_2.Location = New System.Drawing.Point(321, 74)
        Me.lblDS4486_ShelfId_2.Name = "lblDS4486_ShelfId_2"
        Me.lblDS4486_ShelfId_2.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4486_ShelfId_2.TabIndex = 59
        Me.lblDS4486_ShelfId_2.Text = "01"
        '
        'lblDS4486_ShelfId_1
        '
        Me.lblDS4486_ShelfId_1.AutoSize = True
        Me.lblDS4486_ShelfId_1.Location = New System.Drawing.Point(321, 43)
        Me.lblDS4486_ShelfId_1.Name = "lblDS4486_ShelfId_1"
        Me.lblDS4486_ShelfId_1.Size = New System.Drawing.Size(15, 16)
        Me.lblDS4486_ShelfId_1.TabIndex = 58
        Me.lblDS4486_ShelfId_1.Text = "0"
        '
        'nudDS4486_Slot_6
        '
        Me.nudDS4486_Slot_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_6.Location = New System.Drawing.Point(611, 185)
        Me.nudDS4486_Slot_6.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_6.Name = "nudDS4486_Slot_6"
        Me.nudDS4486_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_6.TabIndex = 57
        Me.nudDS4486_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_6
        '
        Me.nudDS4486_Cabinet_6.Location = New System.Drawing.Point(555, 185)
        Me.nudDS4486_Cabinet_6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_6.Name = "nudDS4486_Cabinet_6"
        Me.nudDS4486_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_6.TabIndex = 56
        Me.nudDS4486_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_6
        '
        Me.nudDS4486_DiskCount_6.Location = New System.Drawing.Point(484, 185)
        Me.nudDS4486_DiskCount_6.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_6.Name = "nudDS4486_DiskCount_6"
        Me.nudDS4486_DiskCount_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_6.TabIndex = 55
        Me.nudDS4486_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_6.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_6
        '
        Me.cboDS4486_DiskType_6.AllowDrop = True
        Me.cboDS4486_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_6.FormattingEnabled = True
        Me.cboDS4486_DiskType_6.Location = New System.Drawing.Point(352, 185)
        Me.cboDS4486_DiskType_6.Name = "cboDS4486_DiskType_6"
        Me.cboDS4486_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_6.TabIndex = 54
        '
        'nudDS4486_Slot_5
        '
        Me.nudDS4486_Slot_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_5.Location = New System.Drawing.Point(611, 155)
        Me.nudDS4486_Slot_5.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_5.Name = "nudDS4486_Slot_5"
        Me.nudDS4486_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_5.TabIndex = 53
        Me.nudDS4486_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_5
        '
        Me.nudDS4486_Cabinet_5.Location = New System.Drawing.Point(555, 158)
        Me.nudDS4486_Cabinet_5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_5.Name = "nudDS4486_Cabinet_5"
        Me.nudDS4486_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_5.TabIndex = 52
        Me.nudDS4486_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_5
        '
        Me.nudDS4486_DiskCount_5.Location = New System.Drawing.Point(484, 155)
        Me.nudDS4486_DiskCount_5.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_5.Name = "nudDS4486_DiskCount_5"
        Me.nudDS4486_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_5.TabIndex = 51
        Me.nudDS4486_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_5.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_5
        '
        Me.cboDS4486_DiskType_5.AllowDrop = True
        Me.cboDS4486_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_5.FormattingEnabled = True
        Me.cboDS4486_DiskType_5.Location = New System.Drawing.Point(352, 155)
        Me.cboDS4486_DiskType_5.Name = "cboDS4486_DiskType_5"
        Me.cboDS4486_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_5.TabIndex = 50
        '
        'nudDS4486_Slot_4
        '
        Me.nudDS4486_Slot_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_4.Location = New System.Drawing.Point(611, 126)
        Me.nudDS4486_Slot_4.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_4.Name = "nudDS4486_Slot_4"
        Me.nudDS4486_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_4.TabIndex = 49
        Me.nudDS4486_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_4
        '
        Me.nudDS4486_Cabinet_4.Location = New System.Drawing.Point(555, 126)
        Me.nudDS4486_Cabinet_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_4.Name = "nudDS4486_Cabinet_4"
        Me.nudDS4486_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_4.TabIndex = 48
        Me.nudDS4486_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_4
        '
        Me.nudDS4486_DiskCount_4.Location = New System.Drawing.Point(484, 126)
        Me.nudDS4486_DiskCount_4.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_4.Name = "nudDS4486_DiskCount_4"
        Me.nudDS4486_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_4.TabIndex = 47
        Me.nudDS4486_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_4.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_4
        '
        Me.cboDS4486_DiskType_4.AllowDrop = True
        Me.cboDS4486_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_4.FormattingEnabled = True
        Me.cboDS4486_DiskType_4.Location = New System.Drawing.Point(352, 126)
        Me.cboDS4486_DiskType_4.Name = "cboDS4486_DiskType_4"
        Me.cboDS4486_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_4.TabIndex = 46
        '
        'nudDS4486_Slot_3
        '
        Me.nudDS4486_Slot_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_3.Location = New System.Drawing.Point(611, 99)
        Me.nudDS4486_Slot_3.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_3.Name = "nudDS4486_Slot_3"
        Me.nudDS4486_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_3.TabIndex = 45
        Me.nudDS4486_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_3
        '
        Me.nudDS4486_Cabinet_3.Location = New System.Drawing.Point(555, 99)
        Me.nudDS4486_Cabinet_3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_3.Name = "nudDS4486_Cabinet_3"
        Me.nudDS4486_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_3.TabIndex = 44
        Me.nudDS4486_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_3
        '
        Me.nudDS4486_DiskCount_3.Location = New System.Drawing.Point(484, 99)
        Me.nudDS4486_DiskCount_3.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_3.Name = "nudDS4486_DiskCount_3"
        Me.nudDS4486_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_3.TabIndex = 43
        Me.nudDS4486_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_3.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_3
        '
        Me.cboDS4486_DiskType_3.AllowDrop = True
        Me.cboDS4486_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_3.FormattingEnabled = True
        Me.cboDS4486_DiskType_3.Location = New System.Drawing.Point(352, 99)
        Me.cboDS4486_DiskType_3.Name = "cboDS4486_DiskType_3"
        Me.cboDS4486_DiskType_3.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_3.TabIndex = 42
        '
        'nudDS4486_Slot_2
        '
        Me.nudDS4486_Slot_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_2.Location = New System.Drawing.Point(611, 70)
        Me.nudDS4486_Slot_2.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_2.Name = "nudDS4486_Slot_2"
        Me.nudDS4486_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_2.TabIndex = 41
        Me.nudDS4486_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4486_Cabinet_2
        '
        Me.nudDS4486_Cabinet_2.Location = New System.Drawing.Point(555, 70)
        Me.nudDS4486_Cabinet_2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4486_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4486_Cabinet_2.Name = "nudDS4486_Cabinet_2"
        Me.nudDS4486_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Cabinet_2.TabIndex = 40
        Me.nudDS4486_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4486_DiskCount_2
        '
        Me.nudDS4486_DiskCount_2.Location = New System.Drawing.Point(484, 70)
        Me.nudDS4486_DiskCount_2.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_2.Name = "nudDS4486_DiskCount_2"
        Me.nudDS4486_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_2.TabIndex = 39
        Me.nudDS4486_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_2.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'cboDS4486_DiskType_2
        '
        Me.cboDS4486_DiskType_2.AllowDrop = True
        Me.cboDS4486_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_2.FormattingEnabled = True
        Me.cboDS4486_DiskType_2.Location = New System.Drawing.Point(352, 70)
    End Sub
End Class
