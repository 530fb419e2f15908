Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Me.cboDS4486_DiskType_2.Name = "cboDS4486_DiskType_2"
        Me.cboDS4486_DiskType_2.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_2.TabIndex = 38
        Me.nudDS4486_Slot_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_Slot_1.Location = New System.Drawing.Point(611, 39)
        Me.nudDS4486_Slot_1.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4486_Slot_1.Name = "nudDS4486_Slot_1"
        Me.nudDS4486_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_Slot_1.TabIndex = 32
        Me.nudDS4486_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_1.Location = New System.Drawing.Point(484, 39)
        Me.nudDS4486_DiskCount_1.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.nudDS4486_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4486_DiskCount_1.Name = "nudDS4486_DiskCount_1"
        Me.nudDS4486_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4486_DiskCount_1.TabIndex = 30
        Me.nudDS4486_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4486_DiskCount_1.Value = New Decimal(New Integer() {48, 0, 0, 0})
        Me.lblDS4486_ShelfId.AutoSize = True
        Me.lblDS4486_ShelfId.Location = New System.Drawing.Point(293, 19)
        Me.lblDS4486_ShelfId.Name = "lblDS4486_ShelfId"
        Me.lblDS4486_ShelfId.Size = New System.Drawing.Size(53, 16)
        Me.lblDS4486_ShelfId.TabIndex = 28
        Me.lblDS4486_ShelfId.Text = "Shelf ID"
        Me.lblDS4486_Slot.AutoSize = True
        Me.lblDS4486_Slot.Location = New System.Drawing.Point(617, 18)
        Me.lblDS4486_Slot.Name = "lblDS4486_Slot"
        Me.lblDS4486_Slot.Size = New System.Drawing.Size(31, 16)
        Me.lblDS4486_Slot.TabIndex = 24
        Me.lblDS4486_Slot.Text = "Slot"
        Me.cboDS4486_DiskType_1.AllowDrop = True
        Me.cboDS4486_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4486_DiskType_1.FormattingEnabled = True
        Me.cboDS4486_DiskType_1.Location = New System.Drawing.Point(352, 39)
        Me.cboDS4486_DiskType_1.Name = "cboDS4486_DiskType_1"
        Me.cboDS4486_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4486_DiskType_1.TabIndex = 17
        Me.lblDS4486_DiskType.AutoSize = True
        Me.lblDS4486_DiskType.Location = New System.Drawing.Point(352, 19)
        Me.lblDS4486_DiskType.Name = "lblDS4486_DiskType"
        Me.lblDS4486_DiskType.Size = New System.Drawing.Size(65, 16)
        Me.lblDS4486_DiskType.TabIndex = 18
        Me.lblDS4486_DiskType.Text = "Disk Type"
        Me.lblDS4486_Cabinet.AutoSize = True
        Me.lblDS4486_Cabinet.Location = New System.Drawing.Point(552, 19)
        Me.lblDS4486_Cabinet.Name = "lblDS4486_Cabinet"
        Me.lblDS4486_Cabinet.Size = New System.Drawing.Size(52, 16)
        Me.lblDS4486_Cabinet.TabIndex = 22
        Me.lblDS4486_Cabinet.Text = "Cabinet"
        Me.lblDS4486_DiskCount.AutoSize = True
        Me.lblDS4486_DiskCount.Location = New System.Drawing.Point(484, 7)
        Me.lblDS4486_DiskCount.Name = "lblDS4486_DiskCount"
        Me.lblDS4486_DiskCount.Size = New System.Drawing.Size(42, 32)
        Me.lblDS4486_DiskCount.TabIndex = 20
        Me.lblDS4486_DiskCount.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        Me.txtDS4486_Cabinet_1.Location = New System.Drawing.Point(541, 39)
        Me.txtDS4486_Cabinet_1.Name = "txtDS4486_Cabinet_1"
        Me.txtDS4486_Cabinet_1.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4486_Cabinet_1.TabIndex = 90
        Me.txtDS4486_Cabinet_1.Text = "1"
        Me.txtDS4486_Cabinet_1.Visible = False
        Me.txtDS4486_Cabinet_6.Location = New System.Drawing.Point(539, 186)
        Me.txtDS4486_Cabinet_6.Name = "txtDS4486_Cabinet_6"
        Me.txtDS4486_Cabinet_6.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4486_Cabinet_6.TabIndex = 95
        Me.txtDS4486_Cabinet_6.Text = "1"
        Me.txtDS4486_Cabinet_6.Visible = False
        Me.txtDS4486_Cabinet_5.Location = New System.Drawing.Point(540, 157)
        Me.txtDS4486_Cabinet_5.Name = "txtDS4486_Cabinet_5"
        Me.txtDS4486_Cabinet_5.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4486_Cabinet_5.TabIndex = 94
        Me.txtDS4486_Cabinet_5.Text = "1"
        Me.txtDS4486_Cabinet_5.Visible = False
        Me.txtDS4486_Cabinet_4.Location = New System.Drawing.Point(541, 125)
        Me.txtDS4486_Cabinet_4.Name = "txtDS4486_Cabinet_4"
        Me.txtDS4486_Cabinet_4.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4486_Cabinet_4.TabIndex = 93
        Me.txtDS4486_Cabinet_4.Text = "1"
        Me.txtDS4486_Cabinet_4.Visible = False
        Me.txtDS4486_Cabinet_3.Location = New System.Drawing.Point(541, 99)
        Me.txtDS4486_Cabinet_3.Name = "txtDS4486_Cabinet_3"
        Me.txtDS4486_Cabinet_3.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4486_Cabinet_3.TabIndex = 92
        Me.txtDS4486_Cabinet_3.Text = "1"
        Me.txtDS4486_Cabinet_3.Visible = False
        Me.txtDS4486_Cabinet_2.Location = New System.Drawing.Point(542, 70)
        Me.txtDS4486_Cabinet_2.Name = "txtDS4486_Cabinet_2"
        Me.txtDS4486_Cabinet_2.Size = New System.Drawing.Size(60, 22)
        Me.txtDS4486_Cabinet_2.TabIndex = 91
        Me.txtDS4486_Cabinet_2.Text = "1"
        Me.txtDS4486_Cabinet_2.Visible = False
        Me.TabPageAdv_DS4246.Controls.Add(Me.gbxDS4246)
        Me.TabPageAdv_DS4246.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_DS4246.Name = "TabPageAdv_DS4246"
        Me.TabPageAdv_DS4246.Size = New System.Drawing.Size(745, 459)
        Me.TabPageAdv_DS4246.TabIndex = 4
        Me.TabPageAdv_DS4246.TabVisible = False
        Me.TabPageAdv_DS4246.Text = "DS4246"
        Me.TabPageAdv_DS4246.ThemesEnabled = False
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_AssignShelfId)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_10)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_9)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_8)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_7)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_6)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_5)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_4)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_3)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_2)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_ShelfId_1)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_10)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_10)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_10)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_10)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_10)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_10)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_10)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_9)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_9)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_9)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_9)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_9)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_9)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_9)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_8)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_8)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_8)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_8)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_8)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_8)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_8)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_7)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_7)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_7)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_7)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_7)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_7)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_7)
        Me.gbxDS4246.Controls.Add(Me.gbxDS4246_CabinetType)
        Me.gbxDS4246.Controls.Add(Me.gbxDS4246_CabinetShortcut)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_1)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_Status)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_1)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_QuickLinks)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_2000ATA)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_1000ATA)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_600SAS)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_450SAS)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_Clear)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_6)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_5)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_4)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_3)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_Clear_2)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_AddStack)
        Me.gbxDS4246.Controls.Add(Me.btnDS4246_ClearDiskTypes)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_6)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_5)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_4)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_3)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_2)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId_1)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_6)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_6)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_6)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_6)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_5)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_5)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_5)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_5)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_4)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_4)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_4)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_4)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_3)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_3)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_3)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_3)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_2)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Cabinet_2)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_2)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_2)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_Slot_1)
        Me.gbxDS4246.Controls.Add(Me.nudDS4246_DiskCount_1)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_ShelfId)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_Slot)
        Me.gbxDS4246.Controls.Add(Me.cboDS4246_DiskType_1)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_DiskType)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_Cabinet)
        Me.gbxDS4246.Controls.Add(Me.lblDS4246_DiskCount)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_1)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_6)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_5)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_4)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_3)
        Me.gbxDS4246.Controls.Add(Me.txtDS4246_Cabinet_2)
        Me.gbxDS4246.Location = New System.Drawing.Point(3, 3)
        Me.gbxDS4246.Name = "gbxDS4246"
        Me.gbxDS4246.Size = New System.Drawing.Size(724, 403)
        Me.gbxDS4246.TabIndex = 53
        Me.gbxDS4246.TabStop = False
        Me.gbxDS4246.Text = "Disk Shelf Stack"
        Me.btnDS4246_AssignShelfId.Location = New System.Drawing.Point(19, 288)
        Me.btnDS4246_AssignShelfId.Name = "btnDS4246_AssignShelfId"
        Me.btnDS4246_AssignShelfId.Size = New System.Drawing.Size(119, 29)
        Me.btnDS4246_AssignShelfId.TabIndex = 134
        Me.btnDS4246_AssignShelfId.Text = "Assign ShelfId"
        Me.btnDS4246_AssignShelfId.UseVisualStyleBackColor = True
        Me.nudDS4246_ShelfId_10.Location = New System.Drawing.Point(297, 301)
        Me.nudDS4246_ShelfId_10.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_10.Name = "nudDS4246_ShelfId_10"
        Me.nudDS4246_ShelfId_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_10.TabIndex = 133
        Me.nudDS4246_ShelfId_10.Value = New Decimal(New Integer() {19, 0, 0, 0})
        Me.nudDS4246_ShelfId_9.Location = New System.Drawing.Point(297, 273)
        Me.nudDS4246_ShelfId_9.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_9.Name = "nudDS4246_ShelfId_9"
        Me.nudDS4246_ShelfId_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_9.TabIndex = 132
        Me.nudDS4246_ShelfId_9.Value = New Decimal(New Integer() {18, 0, 0, 0})
        Me.nudDS4246_ShelfId_8.Location = New System.Drawing.Point(297, 244)
        Me.nudDS4246_ShelfId_8.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_8.Name = "nudDS4246_ShelfId_8"
        Me.nudDS4246_ShelfId_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_8.TabIndex = 131
        Me.nudDS4246_ShelfId_8.Value = New Decimal(New Integer() {17, 0, 0, 0})
        Me.nudDS4246_ShelfId_7.Location = New System.Drawing.Point(297, 214)
        Me.nudDS4246_ShelfId_7.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_7.Name = "nudDS4246_ShelfId_7"
        Me.nudDS4246_ShelfId_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_7.TabIndex = 130
        Me.nudDS4246_ShelfId_7.Value = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudDS4246_ShelfId_6.Location = New System.Drawing.Point(297, 185)
        Me.nudDS4246_ShelfId_6.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_6.Name = "nudDS4246_ShelfId_6"
        Me.nudDS4246_ShelfId_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_6.TabIndex = 129
        Me.nudDS4246_ShelfId_6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudDS4246_ShelfId_5.Location = New System.Drawing.Point(297, 155)
        Me.nudDS4246_ShelfId_5.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_5.Name = "nudDS4246_ShelfId_5"
        Me.nudDS4246_ShelfId_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_5.TabIndex = 128
        Me.nudDS4246_ShelfId_5.Value = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudDS4246_ShelfId_4.Location = New System.Drawing.Point(297, 126)
        Me.nudDS4246_ShelfId_4.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_4.Name = "nudDS4246_ShelfId_4"
        Me.nudDS4246_ShelfId_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_4.TabIndex = 127
        Me.nudDS4246_ShelfId_4.Value = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudDS4246_ShelfId_3.Location = New System.Drawing.Point(297, 99)
        Me.nudDS4246_ShelfId_3.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_3.Name = "nudDS4246_ShelfId_3"
        Me.nudDS4246_ShelfId_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_3.TabIndex = 126
        Me.nudDS4246_ShelfId_3.Value = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nudDS4246_ShelfId_2.Location = New System.Drawing.Point(297, 70)
        Me.nudDS4246_ShelfId_2.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_2.Name = "nudDS4246_ShelfId_2"
        Me.nudDS4246_ShelfId_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_2.TabIndex = 125
        Me.nudDS4246_ShelfId_2.Value = New Decimal(New Integer() {11, 0, 0, 0})
        Me.nudDS4246_ShelfId_1.Location = New System.Drawing.Point(297, 39)
        Me.nudDS4246_ShelfId_1.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.nudDS4246_ShelfId_1.Name = "nudDS4246_ShelfId_1"
        Me.nudDS4246_ShelfId_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_ShelfId_1.TabIndex = 124
        Me.nudDS4246_ShelfId_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.btnDS4246_Clear_10.Location = New System.Drawing.Point(667, 299)
        Me.btnDS4246_Clear_10.Name = "btnDS4246_Clear_10"
        Me.btnDS4246_Clear_10.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_10.TabIndex = 122
        Me.btnDS4246_Clear_10.Text = "X"
        Me.btnDS4246_Clear_10.UseVisualStyleBackColor = True
        Me.lblDS4246_ShelfId_10.AutoSize = True
        Me.lblDS4246_ShelfId_10.Location = New System.Drawing.Point(321, 304)
        Me.lblDS4246_ShelfId_10.Name = "lblDS4246_ShelfId_10"
        Me.lblDS4246_ShelfId_10.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_10.TabIndex = 121
        Me.lblDS4246_ShelfId_10.Text = "09"
        Me.nudDS4246_Slot_10.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_10.Location = New System.Drawing.Point(611, 301)
        Me.nudDS4246_Slot_10.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_10.Name = "nudDS4246_Slot_10"
        Me.nudDS4246_Slot_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_10.TabIndex = 120
        Me.nudDS4246_Slot_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_10.Location = New System.Drawing.Point(555, 301)
        Me.nudDS4246_Cabinet_10.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_10.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_10.Name = "nudDS4246_Cabinet_10"
        Me.nudDS4246_Cabinet_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_10.TabIndex = 119
        Me.nudDS4246_Cabinet_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_DiskCount_10.Location = New System.Drawing.Point(484, 301)
        Me.nudDS4246_DiskCount_10.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_10.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_10.Name = "nudDS4246_DiskCount_10"
        Me.nudDS4246_DiskCount_10.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_10.TabIndex = 118
        Me.nudDS4246_DiskCount_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_10.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.cboDS4246_DiskType_10.AllowDrop = True
        Me.cboDS4246_DiskType_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_10.FormattingEnabled = True
        Me.cboDS4246_DiskType_10.Location = New System.Drawing.Point(352, 301)
        Me.cboDS4246_DiskType_10.Name = "cboDS4246_DiskType_10"
        Me.cboDS4246_DiskType_10.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_10.TabIndex = 117
        Me.txtDS4246_Cabinet_10.Location = New System.Drawing.Point(539, 302)
        Me.txtDS4246_Cabinet_10.Name = "txtDS4246_Cabinet_10"
        Me.txtDS4246_Cabinet_10.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4246_Cabinet_10.TabIndex = 123
        Me.txtDS4246_Cabinet_10.Text = "1"
        Me.txtDS4246_Cabinet_10.Visible = False
        Me.btnDS4246_Clear_9.Location = New System.Drawing.Point(667, 270)
        Me.btnDS4246_Clear_9.Name = "btnDS4246_Clear_9"
        Me.btnDS4246_Clear_9.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_9.TabIndex = 115
        Me.btnDS4246_Clear_9.Text = "X"
        Me.btnDS4246_Clear_9.UseVisualStyleBackColor = True
        Me.lblDS4246_ShelfId_9.AutoSize = True
        Me.lblDS4246_ShelfId_9.Location = New System.Drawing.Point(321, 276)
        Me.lblDS4246_ShelfId_9.Name = "lblDS4246_ShelfId_9"
        Me.lblDS4246_ShelfId_9.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_9.TabIndex = 114
        Me.lblDS4246_ShelfId_9.Text = "08"
        Me.nudDS4246_Slot_9.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_9.Location = New System.Drawing.Point(611, 273)
        Me.nudDS4246_Slot_9.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_9.Name = "nudDS4246_Slot_9"
        Me.nudDS4246_Slot_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_9.TabIndex = 113
        Me.nudDS4246_Slot_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_9.Location = New System.Drawing.Point(555, 273)
        Me.nudDS4246_Cabinet_9.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_9.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_9.Name = "nudDS4246_Cabinet_9"
        Me.nudDS4246_Cabinet_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_9.TabIndex = 112
        Me.nudDS4246_Cabinet_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_9.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_DiskCount_9.Location = New System.Drawing.Point(484, 273)
        Me.nudDS4246_DiskCount_9.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_9.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_9.Name = "nudDS4246_DiskCount_9"
        Me.nudDS4246_DiskCount_9.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_9.TabIndex = 111
        Me.nudDS4246_DiskCount_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_9.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.cboDS4246_DiskType_9.AllowDrop = True
        Me.cboDS4246_DiskType_9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_9.FormattingEnabled = True
        Me.cboDS4246_DiskType_9.Location = New System.Drawing.Point(352, 273)
        Me.cboDS4246_DiskType_9.Name = "cboDS4246_DiskType_9"
        Me.cboDS4246_DiskType_9.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_9.TabIndex = 110
        Me.txtDS4246_Cabinet_9.Location = New System.Drawing.Point(539, 274)
        Me.txtDS4246_Cabinet_9.Name = "txtDS4246_Cabinet_9"
        Me.txtDS4246_Cabinet_9.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4246_Cabinet_9.TabIndex = 116
        Me.txtDS4246_Cabinet_9.Text = "1"
        Me.txtDS4246_Cabinet_9.Visible = False
        Me.btnDS4246_Clear_8.Location = New System.Drawing.Point(667, 241)
        Me.btnDS4246_Clear_8.Name = "btnDS4246_Clear_8"
        Me.btnDS4246_Clear_8.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_8.TabIndex = 108
        Me.btnDS4246_Clear_8.Text = "X"
        Me.btnDS4246_Clear_8.UseVisualStyleBackColor = True
        Me.lblDS4246_ShelfId_8.AutoSize = True
        Me.lblDS4246_ShelfId_8.Location = New System.Drawing.Point(321, 247)
        Me.lblDS4246_ShelfId_8.Name = "lblDS4246_ShelfId_8"
        Me.lblDS4246_ShelfId_8.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_8.TabIndex = 107
        Me.lblDS4246_ShelfId_8.Text = "07"
        Me.nudDS4246_Slot_8.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_8.Location = New System.Drawing.Point(611, 244)
        Me.nudDS4246_Slot_8.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_8.Name = "nudDS4246_Slot_8"
        Me.nudDS4246_Slot_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_8.TabIndex = 106
        Me.nudDS4246_Slot_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_8.Location = New System.Drawing.Point(555, 244)
        Me.nudDS4246_Cabinet_8.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_8.Name = "nudDS4246_Cabinet_8"
        Me.nudDS4246_Cabinet_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_8.TabIndex = 105
        Me.nudDS4246_Cabinet_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_DiskCount_8.Location = New System.Drawing.Point(484, 244)
        Me.nudDS4246_DiskCount_8.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_8.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_8.Name = "nudDS4246_DiskCount_8"
        Me.nudDS4246_DiskCount_8.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_8.TabIndex = 104
        Me.nudDS4246_DiskCount_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_8.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.cboDS4246_DiskType_8.AllowDrop = True
        Me.cboDS4246_DiskType_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_8.FormattingEnabled = True
        Me.cboDS4246_DiskType_8.Location = New System.Drawing.Point(352, 244)
        Me.cboDS4246_DiskType_8.Name = "cboDS4246_DiskType_8"
        Me.cboDS4246_DiskType_8.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_8.TabIndex = 103
        Me.txtDS4246_Cabinet_8.Location = New System.Drawing.Point(539, 245)
        Me.txtDS4246_Cabinet_8.Name = "txtDS4246_Cabinet_8"
        Me.txtDS4246_Cabinet_8.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4246_Cabinet_8.TabIndex = 109
        Me.txtDS4246_Cabinet_8.Text = "1"
        Me.txtDS4246_Cabinet_8.Visible = False
        Me.btnDS4246_Clear_7.Location = New System.Drawing.Point(667, 212)
        Me.btnDS4246_Clear_7.Name = "btnDS4246_Clear_7"
        Me.btnDS4246_Clear_7.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_7.TabIndex = 101
        Me.btnDS4246_Clear_7.Text = "X"
        Me.btnDS4246_Clear_7.UseVisualStyleBackColor = True
        Me.lblDS4246_ShelfId_7.AutoSize = True
        Me.lblDS4246_ShelfId_7.Location = New System.Drawing.Point(321, 218)
        Me.lblDS4246_ShelfId_7.Name = "lblDS4246_ShelfId_7"
        Me.lblDS4246_ShelfId_7.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_7.TabIndex = 100
        Me.lblDS4246_ShelfId_7.Text = "06"
        Me.nudDS4246_Slot_7.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_7.Location = New System.Drawing.Point(611, 214)
        Me.nudDS4246_Slot_7.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_7.Name = "nudDS4246_Slot_7"
        Me.nudDS4246_Slot_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_7.TabIndex = 99
        Me.nudDS4246_Slot_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_7.Location = New System.Drawing.Point(555, 214)
        Me.nudDS4246_Cabinet_7.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_7.Name = "nudDS4246_Cabinet_7"
        Me.nudDS4246_Cabinet_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_7.TabIndex = 98
        Me.nudDS4246_Cabinet_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_DiskCount_7.Location = New System.Drawing.Point(484, 214)
        Me.nudDS4246_DiskCount_7.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_7.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_7.Name = "nudDS4246_DiskCount_7"
        Me.nudDS4246_DiskCount_7.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_7.TabIndex = 97
        Me.nudDS4246_DiskCount_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_7.Value = New Decimal(New Integer() {24, 0, 0, 0})
        Me.cboDS4246_DiskType_7.AllowDrop = True
        Me.cboDS4246_DiskType_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_7.FormattingEnabled = True
        Me.cboDS4246_DiskType_7.Location = New System.Drawing.Point(352, 214)
        Me.cboDS4246_DiskType_7.Name = "cboDS4246_DiskType_7"
        Me.cboDS4246_DiskType_7.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_7.TabIndex = 96
        Me.txtDS4246_Cabinet_7.Location = New System.Drawing.Point(539, 216)
        Me.txtDS4246_Cabinet_7.Name = "txtDS4246_Cabinet_7"
        Me.txtDS4246_Cabinet_7.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4246_Cabinet_7.TabIndex = 102
        Me.txtDS4246_Cabinet_7.Text = "1"
        Me.txtDS4246_Cabinet_7.Visible = False
        Me.gbxDS4246_CabinetType.Controls.Add(Me.rdoDS4246_GaldaLorCabinet)
        Me.gbxDS4246_CabinetType.Location = New System.Drawing.Point(7, 18)
        Me.gbxDS4246_CabinetType.Name = "gbxDS4246_CabinetType"
        Me.gbxDS4246_CabinetType.Size = New System.Drawing.Size(141, 48)
        Me.gbxDS4246_CabinetType.TabIndex = 89
        Me.gbxDS4246_CabinetType.TabStop = False
        Me.gbxDS4246_CabinetType.Text = "Cabinet Type"
        Me.rdoDS4246_GaldaLorCabinet.AutoSize = True
        Me.rdoDS4246_GaldaLorCabinet.Checked = True
        Me.rdoDS4246_GaldaLorCabinet.Location = New System.Drawing.Point(7, 19)
        Me.rdoDS4246_GaldaLorCabinet.Name = "rdoDS4246_GaldaLorCabinet"
        Me.rdoDS4246_GaldaLorCabinet.Size = New System.Drawing.Size(100, 17)
        Me.rdoDS4246_GaldaLorCabinet.TabIndex = 0
        Me.rdoDS4246_GaldaLorCabinet.TabStop = True
        Me.rdoDS4246_GaldaLorCabinet.Text = "GaldaLor Cabinet"
        Me.rdoDS4246_GaldaLorCabinet.UseVisualStyleBackColor = True
        Me.gbxDS4246_CabinetShortcut.Controls.Add(Me.btnDS4246_CabinetBottom)
        Me.gbxDS4246_CabinetShortcut.Controls.Add(Me.btnDS4246_CabinetTop)
        Me.gbxDS4246_CabinetShortcut.Controls.Add(Me.btnDS4246_CabinetMinus)
        Me.gbxDS4246_CabinetShortcut.Controls.Add(Me.btnDS4246_CabinetPlus)
        Me.gbxDS4246_CabinetShortcut.Location = New System.Drawing.Point(7, 70)
        Me.gbxDS4246_CabinetShortcut.Name = "gbxDS4246_CabinetShortcut"
        Me.gbxDS4246_CabinetShortcut.Size = New System.Drawing.Size(141, 95)
        Me.gbxDS4246_CabinetShortcut.TabIndex = 56
        Me.gbxDS4246_CabinetShortcut.TabStop = False
        Me.gbxDS4246_CabinetShortcut.Text = "Cabinet Shortcut"
        Me.btnDS4246_CabinetMinus.Location = New System.Drawing.Point(80, 54)
        Me.btnDS4246_CabinetMinus.Name = "btnDS4246_CabinetMinus"
        Me.btnDS4246_CabinetMinus.Size = New System.Drawing.Size(50, 29)
        Me.btnDS4246_CabinetMinus.TabIndex = 64
        Me.btnDS4246_CabinetMinus.Text = "Cab -"
        Me.btnDS4246_CabinetMinus.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnDS4246_CabinetMinus.UseVisualStyleBackColor = True
        Me.btnDS4246_CabinetPlus.Location = New System.Drawing.Point(80, 23)
        Me.btnDS4246_CabinetPlus.Name = "btnDS4246_CabinetPlus"
        Me.btnDS4246_CabinetPlus.Size = New System.Drawing.Size(50, 29)
        Me.btnDS4246_CabinetPlus.TabIndex = 26
        Me.btnDS4246_CabinetPlus.Text = "Cab +"
        Me.btnDS4246_CabinetPlus.UseVisualStyleBackColor = True
        Me.nudDS4246_Cabinet_1.Location = New System.Drawing.Point(555, 39)
        Me.nudDS4246_Cabinet_1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_1.Name = "nudDS4246_Cabinet_1"
        Me.nudDS4246_Cabinet_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_1.TabIndex = 31
        Me.nudDS4246_Cabinet_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.lblDS4246_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDS4246_Status.Location = New System.Drawing.Point(171, 363)
        Me.lblDS4246_Status.Name = "lblDS4246_Status"
        Me.lblDS4246_Status.Size = New System.Drawing.Size(506, 23)
        Me.lblDS4246_Status.TabIndex = 88
        Me.lblDS4246_Status.Text = "Status:"
        Me.btnDS4246_Clear_1.Location = New System.Drawing.Point(667, 37)
        Me.btnDS4246_Clear_1.Name = "btnDS4246_Clear_1"
        Me.btnDS4246_Clear_1.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_1.TabIndex = 73
        Me.btnDS4246_Clear_1.Text = "X"
        Me.btnDS4246_Clear_1.UseVisualStyleBackColor = True
        Me.lblDS4246_QuickLinks.AutoSize = True
        Me.lblDS4246_QuickLinks.Location = New System.Drawing.Point(10, 169)
        Me.lblDS4246_QuickLinks.Name = "lblDS4246_QuickLinks"
        Me.lblDS4246_QuickLinks.Size = New System.Drawing.Size(77, 16)
        Me.lblDS4246_QuickLinks.TabIndex = 86
        Me.lblDS4246_QuickLinks.Text = "Quick Links"
        Me.lblDS4246_Clear.AutoSize = True
        Me.lblDS4246_Clear.Location = New System.Drawing.Point(664, 18)
        Me.lblDS4246_Clear.Name = "lblDS4246_Clear"
        Me.lblDS4246_Clear.Size = New System.Drawing.Size(38, 16)
        Me.lblDS4246_Clear.TabIndex = 79
        Me.lblDS4246_Clear.Text = "Clear"
        Me.btnDS4246_Clear_6.Location = New System.Drawing.Point(667, 182)
        Me.btnDS4246_Clear_6.Name = "btnDS4246_Clear_6"
        Me.btnDS4246_Clear_6.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_6.TabIndex = 78
        Me.btnDS4246_Clear_6.Text = "X"
        Me.btnDS4246_Clear_6.UseVisualStyleBackColor = True
        Me.btnDS4246_Clear_5.Location = New System.Drawing.Point(667, 153)
        Me.btnDS4246_Clear_5.Name = "btnDS4246_Clear_5"
        Me.btnDS4246_Clear_5.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_5.TabIndex = 77
        Me.btnDS4246_Clear_5.Text = "X"
        Me.btnDS4246_Clear_5.UseVisualStyleBackColor = True
        Me.btnDS4246_Clear_4.Location = New System.Drawing.Point(667, 125)
        Me.btnDS4246_Clear_4.Name = "btnDS4246_Clear_4"
        Me.btnDS4246_Clear_4.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_4.TabIndex = 76
        Me.btnDS4246_Clear_4.Text = "X"
        Me.btnDS4246_Clear_4.UseVisualStyleBackColor = True
        Me.btnDS4246_Clear_3.Location = New System.Drawing.Point(667, 96)
        Me.btnDS4246_Clear_3.Name = "btnDS4246_Clear_3"
        Me.btnDS4246_Clear_3.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_3.TabIndex = 75
        Me.btnDS4246_Clear_3.Text = "X"
        Me.btnDS4246_Clear_3.UseVisualStyleBackColor = True
        Me.btnDS4246_Clear_2.Location = New System.Drawing.Point(667, 67)
        Me.btnDS4246_Clear_2.Name = "btnDS4246_Clear_2"
        Me.btnDS4246_Clear_2.Size = New System.Drawing.Size(26, 29)
        Me.btnDS4246_Clear_2.TabIndex = 74
        Me.btnDS4246_Clear_2.Text = "X"
        Me.btnDS4246_Clear_2.UseVisualStyleBackColor = True
        Me.btnDS4246_AddStack.Location = New System.Drawing.Point(590, 329)
        Me.btnDS4246_AddStack.Name = "btnDS4246_AddStack"
        Me.btnDS4246_AddStack.Size = New System.Drawing.Size(87, 29)
        Me.btnDS4246_AddStack.TabIndex = 29
        Me.btnDS4246_AddStack.Text = "Add Stack"
        Me.btnDS4246_AddStack.UseVisualStyleBackColor = True
    End Sub

End Class
