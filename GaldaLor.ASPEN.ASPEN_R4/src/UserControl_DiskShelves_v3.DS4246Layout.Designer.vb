Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Me.btnDS4246_ClearDiskTypes.Location = New System.Drawing.Point(464, 329)
        Me.btnDS4246_ClearDiskTypes.Name = "btnDS4246_ClearDiskTypes"
        Me.btnDS4246_ClearDiskTypes.Size = New System.Drawing.Size(118, 29)
        Me.btnDS4246_ClearDiskTypes.TabIndex = 65
        Me.btnDS4246_ClearDiskTypes.Text = "Clear DiskTypes"
        Me.btnDS4246_ClearDiskTypes.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnDS4246_ClearDiskTypes.UseVisualStyleBackColor = True
        '
        'lblDS4246_ShelfId_6
        '
        Me.lblDS4246_ShelfId_6.AutoSize = True
        Me.lblDS4246_ShelfId_6.Location = New System.Drawing.Point(321, 189)
        Me.lblDS4246_ShelfId_6.Name = "lblDS4246_ShelfId_6"
        Me.lblDS4246_ShelfId_6.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_6.TabIndex = 63
        Me.lblDS4246_ShelfId_6.Text = "05"
        '
        'lblDS4246_ShelfId_5
        '
        Me.lblDS4246_ShelfId_5.AutoSize = True
        Me.lblDS4246_ShelfId_5.Location = New System.Drawing.Point(321, 159)
        Me.lblDS4246_ShelfId_5.Name = "lblDS4246_ShelfId_5"
        Me.lblDS4246_ShelfId_5.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_5.TabIndex = 62
        Me.lblDS4246_ShelfId_5.Text = "04"
        '
        'lblDS4246_ShelfId_4
        '
        Me.lblDS4246_ShelfId_4.AutoSize = True
        Me.lblDS4246_ShelfId_4.Location = New System.Drawing.Point(321, 130)
        Me.lblDS4246_ShelfId_4.Name = "lblDS4246_ShelfId_4"
        Me.lblDS4246_ShelfId_4.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_4.TabIndex = 61
        Me.lblDS4246_ShelfId_4.Text = "03"
        '
        'lblDS4246_ShelfId_3
        '
        Me.lblDS4246_ShelfId_3.AutoSize = True
        Me.lblDS4246_ShelfId_3.Location = New System.Drawing.Point(321, 103)
        Me.lblDS4246_ShelfId_3.Name = "lblDS4246_ShelfId_3"
        Me.lblDS4246_ShelfId_3.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_3.TabIndex = 60
        Me.lblDS4246_ShelfId_3.Text = "02"
        '
        'lblDS4246_ShelfId_2
        '
        Me.lblDS4246_ShelfId_2.AutoSize = True
        Me.lblDS4246_ShelfId_2.Location = New System.Drawing.Point(321, 74)
        Me.lblDS4246_ShelfId_2.Name = "lblDS4246_ShelfId_2"
        Me.lblDS4246_ShelfId_2.Size = New System.Drawing.Size(22, 16)
        Me.lblDS4246_ShelfId_2.TabIndex = 59
        Me.lblDS4246_ShelfId_2.Text = "01"
        '
        'lblDS4246_ShelfId_1
        '
        Me.lblDS4246_ShelfId_1.AutoSize = True
        Me.lblDS4246_ShelfId_1.Location = New System.Drawing.Point(321, 43)
        Me.lblDS4246_ShelfId_1.Name = "lblDS4246_ShelfId_1"
        Me.lblDS4246_ShelfId_1.Size = New System.Drawing.Size(15, 16)
        Me.lblDS4246_ShelfId_1.TabIndex = 58
        Me.lblDS4246_ShelfId_1.Text = "0"
        '
        'nudDS4246_Slot_6
        '
        Me.nudDS4246_Slot_6.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_6.Location = New System.Drawing.Point(611, 185)
        Me.nudDS4246_Slot_6.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_6.Name = "nudDS4246_Slot_6"
        Me.nudDS4246_Slot_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_6.TabIndex = 57
        Me.nudDS4246_Slot_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_Cabinet_6
        '
        Me.nudDS4246_Cabinet_6.Location = New System.Drawing.Point(555, 185)
        Me.nudDS4246_Cabinet_6.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_6.Name = "nudDS4246_Cabinet_6"
        Me.nudDS4246_Cabinet_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_6.TabIndex = 56
        Me.nudDS4246_Cabinet_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4246_DiskCount_6
        '
        Me.nudDS4246_DiskCount_6.Location = New System.Drawing.Point(484, 185)
        Me.nudDS4246_DiskCount_6.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_6.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_6.Name = "nudDS4246_DiskCount_6"
        Me.nudDS4246_DiskCount_6.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_6.TabIndex = 55
        Me.nudDS4246_DiskCount_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_6.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'cboDS4246_DiskType_6
        '
        Me.cboDS4246_DiskType_6.AllowDrop = True
        Me.cboDS4246_DiskType_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_6.FormattingEnabled = True
        Me.cboDS4246_DiskType_6.Location = New System.Drawing.Point(352, 185)
        Me.cboDS4246_DiskType_6.Name = "cboDS4246_DiskType_6"
        Me.cboDS4246_DiskType_6.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_6.TabIndex = 54
        '
        'nudDS4246_Slot_5
        '
        Me.nudDS4246_Slot_5.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_5.Location = New System.Drawing.Point(611, 155)
        Me.nudDS4246_Slot_5.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_5.Name = "nudDS4246_Slot_5"
        Me.nudDS4246_Slot_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_5.TabIndex = 53
        Me.nudDS4246_Slot_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_Cabinet_5
        '
        Me.nudDS4246_Cabinet_5.Location = New System.Drawing.Point(555, 158)
        Me.nudDS4246_Cabinet_5.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_5.Name = "nudDS4246_Cabinet_5"
        Me.nudDS4246_Cabinet_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_5.TabIndex = 52
        Me.nudDS4246_Cabinet_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4246_DiskCount_5
        '
        Me.nudDS4246_DiskCount_5.Location = New System.Drawing.Point(484, 155)
        Me.nudDS4246_DiskCount_5.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_5.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_5.Name = "nudDS4246_DiskCount_5"
        Me.nudDS4246_DiskCount_5.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_5.TabIndex = 51
        Me.nudDS4246_DiskCount_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_5.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'cboDS4246_DiskType_5
        '
        Me.cboDS4246_DiskType_5.AllowDrop = True
        Me.cboDS4246_DiskType_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_5.FormattingEnabled = True
        Me.cboDS4246_DiskType_5.Location = New System.Drawing.Point(352, 155)
        Me.cboDS4246_DiskType_5.Name = "cboDS4246_DiskType_5"
        Me.cboDS4246_DiskType_5.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_5.TabIndex = 50
        '
        'nudDS4246_Slot_4
        '
        Me.nudDS4246_Slot_4.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_4.Location = New System.Drawing.Point(611, 127)
        Me.nudDS4246_Slot_4.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_4.Name = "nudDS4246_Slot_4"
        Me.nudDS4246_Slot_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_4.TabIndex = 49
        Me.nudDS4246_Slot_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_Cabinet_4
        '
        Me.nudDS4246_Cabinet_4.Location = New System.Drawing.Point(555, 127)
        Me.nudDS4246_Cabinet_4.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_4.Name = "nudDS4246_Cabinet_4"
        Me.nudDS4246_Cabinet_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_4.TabIndex = 48
        Me.nudDS4246_Cabinet_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4246_DiskCount_4
        '
        Me.nudDS4246_DiskCount_4.Location = New System.Drawing.Point(484, 127)
        Me.nudDS4246_DiskCount_4.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_4.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_4.Name = "nudDS4246_DiskCount_4"
        Me.nudDS4246_DiskCount_4.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_4.TabIndex = 47
        Me.nudDS4246_DiskCount_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_4.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'cboDS4246_DiskType_4
        '
        Me.cboDS4246_DiskType_4.AllowDrop = True
        Me.cboDS4246_DiskType_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_4.FormattingEnabled = True
        Me.cboDS4246_DiskType_4.Location = New System.Drawing.Point(352, 126)
        Me.cboDS4246_DiskType_4.Name = "cboDS4246_DiskType_4"
        Me.cboDS4246_DiskType_4.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_4.TabIndex = 46
        '
        'nudDS4246_Slot_3
        '
        Me.nudDS4246_Slot_3.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_3.Location = New System.Drawing.Point(611, 99)
        Me.nudDS4246_Slot_3.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_3.Name = "nudDS4246_Slot_3"
        Me.nudDS4246_Slot_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_3.TabIndex = 45
        Me.nudDS4246_Slot_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_Cabinet_3
        '
        Me.nudDS4246_Cabinet_3.Location = New System.Drawing.Point(555, 99)
        Me.nudDS4246_Cabinet_3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_3.Name = "nudDS4246_Cabinet_3"
        Me.nudDS4246_Cabinet_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_3.TabIndex = 44
        Me.nudDS4246_Cabinet_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4246_DiskCount_3
        '
        Me.nudDS4246_DiskCount_3.Location = New System.Drawing.Point(484, 99)
        Me.nudDS4246_DiskCount_3.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_3.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_3.Name = "nudDS4246_DiskCount_3"
        Me.nudDS4246_DiskCount_3.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_3.TabIndex = 43
        Me.nudDS4246_DiskCount_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_3.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'cboDS4246_DiskType_3
        '
        Me.cboDS4246_DiskType_3.AllowDrop = True
        Me.cboDS4246_DiskType_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_3.FormattingEnabled = True
        Me.cboDS4246_DiskType_3.Location = New System.Drawing.Point(352, 99)
        Me.cboDS4246_DiskType_3.Name = "cboDS4246_DiskType_3"
        Me.cboDS4246_DiskType_3.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_3.TabIndex = 42
        '
        'nudDS4246_Slot_2
        '
        Me.nudDS4246_Slot_2.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_2.Location = New System.Drawing.Point(611, 70)
        Me.nudDS4246_Slot_2.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_2.Name = "nudDS4246_Slot_2"
        Me.nudDS4246_Slot_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_2.TabIndex = 41
        Me.nudDS4246_Slot_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_Cabinet_2
        '
        Me.nudDS4246_Cabinet_2.Location = New System.Drawing.Point(555, 70)
        Me.nudDS4246_Cabinet_2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudDS4246_Cabinet_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDS4246_Cabinet_2.Name = "nudDS4246_Cabinet_2"
        Me.nudDS4246_Cabinet_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Cabinet_2.TabIndex = 40
        Me.nudDS4246_Cabinet_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_Cabinet_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudDS4246_DiskCount_2
        '
        Me.nudDS4246_DiskCount_2.Location = New System.Drawing.Point(484, 70)
        Me.nudDS4246_DiskCount_2.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_2.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_2.Name = "nudDS4246_DiskCount_2"
        Me.nudDS4246_DiskCount_2.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_2.TabIndex = 39
        Me.nudDS4246_DiskCount_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_2.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'cboDS4246_DiskType_2
        '
        Me.cboDS4246_DiskType_2.AllowDrop = True
        Me.cboDS4246_DiskType_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_2.FormattingEnabled = True
        Me.cboDS4246_DiskType_2.Location = New System.Drawing.Point(352, 70)
        Me.cboDS4246_DiskType_2.Name = "cboDS4246_DiskType_2"
        Me.cboDS4246_DiskType_2.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_2.TabIndex = 38
        '
        'nudDS4246_Slot_1
        '
        Me.nudDS4246_Slot_1.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudDS4246_Slot_1.Location = New System.Drawing.Point(611, 39)
        Me.nudDS4246_Slot_1.Maximum = New Decimal(New Integer() {65, 0, 0, 0})
        Me.nudDS4246_Slot_1.Name = "nudDS4246_Slot_1"
        Me.nudDS4246_Slot_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_Slot_1.TabIndex = 32
        Me.nudDS4246_Slot_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudDS4246_DiskCount_1
        '
        Me.nudDS4246_DiskCount_1.Location = New System.Drawing.Point(484, 39)
        Me.nudDS4246_DiskCount_1.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudDS4246_DiskCount_1.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDS4246_DiskCount_1.Name = "nudDS4246_DiskCount_1"
        Me.nudDS4246_DiskCount_1.Size = New System.Drawing.Size(49, 22)
        Me.nudDS4246_DiskCount_1.TabIndex = 30
        Me.nudDS4246_DiskCount_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nudDS4246_DiskCount_1.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'lblDS4246_ShelfId
        '
        Me.lblDS4246_ShelfId.AutoSize = True
        Me.lblDS4246_ShelfId.Location = New System.Drawing.Point(293, 19)
        Me.lblDS4246_ShelfId.Name = "lblDS4246_ShelfId"
        Me.lblDS4246_ShelfId.Size = New System.Drawing.Size(53, 16)
        Me.lblDS4246_ShelfId.TabIndex = 28
        Me.lblDS4246_ShelfId.Text = "Shelf ID"
        '
        'lblDS4246_Slot
        '
        Me.lblDS4246_Slot.AutoSize = True
        Me.lblDS4246_Slot.Location = New System.Drawing.Point(617, 18)
        Me.lblDS4246_Slot.Name = "lblDS4246_Slot"
        Me.lblDS4246_Slot.Size = New System.Drawing.Size(31, 16)
        Me.lblDS4246_Slot.TabIndex = 24
        Me.lblDS4246_Slot.Text = "Slot"
        '
        'cboDS4246_DiskType_1
        '
        Me.cboDS4246_DiskType_1.AllowDrop = True
        Me.cboDS4246_DiskType_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDS4246_DiskType_1.FormattingEnabled = True
        Me.cboDS4246_DiskType_1.Location = New System.Drawing.Point(352, 39)
        Me.cboDS4246_DiskType_1.Name = "cboDS4246_DiskType_1"
        Me.cboDS4246_DiskType_1.Size = New System.Drawing.Size(124, 24)
        Me.cboDS4246_DiskType_1.TabIndex = 17
        '
        'lblDS4246_DiskType
        '
        Me.lblDS4246_DiskType.AutoSize = True
        Me.lblDS4246_DiskType.Location = New System.Drawing.Point(352, 19)
        Me.lblDS4246_DiskType.Name = "lblDS4246_DiskType"
        Me.lblDS4246_DiskType.Size = New System.Drawing.Size(65, 16)
        Me.lblDS4246_DiskType.TabIndex = 18
        Me.lblDS4246_DiskType.Text = "Disk Type"
        '
        'lblDS4246_Cabinet
        '
        Me.lblDS4246_Cabinet.AutoSize = True
        Me.lblDS4246_Cabinet.Location = New System.Drawing.Point(552, 19)
        Me.lblDS4246_Cabinet.Name = "lblDS4246_Cabinet"
        Me.lblDS4246_Cabinet.Size = New System.Drawing.Size(52, 16)
        Me.lblDS4246_Cabinet.TabIndex = 22
        Me.lblDS4246_Cabinet.Text = "Cabinet"
        '
        'lblDS4246_DiskCount
        '
        Me.lblDS4246_DiskCount.AutoSize = True
        Me.lblDS4246_DiskCount.Location = New System.Drawing.Point(484, 7)
        Me.lblDS4246_DiskCount.Name = "lblDS4246_DiskCount"
        Me.lblDS4246_DiskCount.Size = New System.Drawing.Size(42, 32)
        Me.lblDS4246_DiskCount.TabIndex = 20
        Me.lblDS4246_DiskCount.Text = "Disk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Count"
        '
        'txtDS4246_Cabinet_1
        '
        Me.txtDS4246_Cabinet_1.Location = New System.Drawing.Point(541, 39)
        Me.txtDS4246_Cabinet_1.Name = "txtDS4246_Cabinet_1"
        Me.txtDS4246_Cabinet_1.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4246_Cabinet_1.TabIndex = 90
        Me.txtDS4246_Cabinet_1.Text = "1"
        Me.txtDS4246_Cabinet_1.Visible = False
        '
        'txtDS4246_Cabinet_6
        '
        Me.txtDS4246_Cabinet_6.Location = New System.Drawing.Point(539, 186)
        Me.txtDS4246_Cabinet_6.Name = "txtDS4246_Cabinet_6"
        Me.txtDS4246_Cabinet_6.Size = New System.Drawing.Size(65, 22)
        Me.txtDS4246_Cabinet_6.TabIndex = 95
        Me.txtDS4246_Cabinet_6.Text = "1"
        Me.txtDS4246_Cabinet_6.Visible = False
        '
        'txtDS4246_Cabinet_5
        '
        Me.txtDS4246_Cabinet_5.Location = New System.Drawing.Point(540, 157)
        Me.txtDS4246_Cabinet_5.Name = "txtDS4246_Cabinet_5"
        Me.txtDS4246_Cabinet_5.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4246_Cabinet_5.TabIndex = 94
        Me.txtDS4246_Cabinet_5.Text = "1"
        Me.txtDS4246_Cabinet_5.Visible = False
        '
        'txtDS4246_Cabinet_4
        '
        Me.txtDS4246_Cabinet_4.Location = New System.Drawing.Point(541, 125)
        Me.txtDS4246_Cabinet_4.Name = "txtDS4246_Cabinet_4"
        Me.txtDS4246_Cabinet_4.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4246_Cabinet_4.TabIndex = 93
        Me.txtDS4246_Cabinet_4.Text = "1"
        Me.txtDS4246_Cabinet_4.Visible = False
        '
        'txtDS4246_Cabinet_3
        '
        Me.txtDS4246_Cabinet_3.Location = New System.Drawing.Point(541, 100)
        Me.txtDS4246_Cabinet_3.Name = "txtDS4246_Cabinet_3"
        Me.txtDS4246_Cabinet_3.Size = New System.Drawing.Size(62, 22)
        Me.txtDS4246_Cabinet_3.TabIndex = 92
        Me.txtDS4246_Cabinet_3.Text = "1"
        Me.txtDS4246_Cabinet_3.Visible = False
        '
        'txtDS4246_Cabinet_2
        '
        Me.txtDS4246_Cabinet_2.Location = New System.Drawing.Point(542, 70)
        Me.txtDS4246_Cabinet_2.Name = "txtDS4246_Cabinet_2"
        Me.txtDS4246_Cabinet_2.Size = New System.Drawing.Size(60, 22)
        Me.txtDS4246_Cabinet_2.TabIndex = 91
        Me.txtDS4246_Cabinet_2.Text = "1"
        Me.txtDS4246_Cabinet_2.Visible = False
        '
        'UserControl_DiskShelves_v3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox_StackMapping)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Name = "UserControl_DiskShelves_v3"
        Me.Size = New System.Drawing.Size(1553, 953)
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
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.TabControlAdv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlAdv1.ResumeLayout(False)
        Me.TabPageAdv_DS14.ResumeLayout(False)
        Me.TabPageAdv_DS4243.ResumeLayout(False)
        Me.GroupBox_DS4243.ResumeLayout(False)
        Me.GroupBox_DS4243.PerformLayout()
        CType(Me.NumericUpDown_DS4243_ShelfId_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_ShelfId_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_DS4243_CabinetType.ResumeLayout(False)
        Me.GroupBox_DS4243_CabinetType.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.NumericUpDown_DS4243_Cabinet_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Cabinet_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_Slot_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS4243_DiskCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_DS2246.ResumeLayout(False)
        Me.GroupBox_DS2246.ResumeLayout(False)
        Me.GroupBox_DS2246.PerformLayout()
        CType(Me.NumericUpDown_DS2246_ShelfId_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_ShelfId_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_DS2246_CabinetType.ResumeLayout(False)
        Me.GroupBox_DS2246_CabinetType.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.NumericUpDown_DS2246_Cabinet_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Cabinet_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_Slot_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DS2246_DiskCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_DS4486.ResumeLayout(False)
        Me.gbxDS4486.ResumeLayout(False)
        Me.gbxDS4486.PerformLayout()
        CType(Me.nudDS4486_ShelfId_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_ShelfId_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDS4486_CabinetType.ResumeLayout(False)
        Me.gbxDS4486_CabinetType.PerformLayout()
        Me.gbxDS4486_CabinetShortcut.ResumeLayout(False)
        CType(Me.nudDS4486_Cabinet_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Cabinet_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_Slot_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4486_DiskCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAdv_DS4246.ResumeLayout(False)
        Me.gbxDS4246.ResumeLayout(False)
        Me.gbxDS4246.PerformLayout()
        CType(Me.nudDS4246_ShelfId_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_ShelfId_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxDS4246_CabinetType.ResumeLayout(False)
        Me.gbxDS4246_CabinetType.PerformLayout()
        Me.gbxDS4246_CabinetShortcut.ResumeLayout(False)
        CType(Me.nudDS4246_Cabinet_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Cabinet_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_Slot_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDS4246_DiskCount_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
