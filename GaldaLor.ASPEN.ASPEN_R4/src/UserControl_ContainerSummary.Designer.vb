Partial Class UserControl_ContainerSummary
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_ContainerSummary))
        Me.GroupBox_FlexvolSummary = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.vol_LunEffeSizePct = New System.Windows.Forms.Label()
        Me.vol_lunAllocated = New System.Windows.Forms.Label()
        Me.vol_lunEffSize = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.vol_LunAllocatedPct = New System.Windows.Forms.Label()
        Me.vol_LunSnapshotPct = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.vol_lunSnapshots = New System.Windows.Forms.Label()
        Me.vol_LunReservedPct = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.vol_lunReserved = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.vol_usableSize = New System.Windows.Forms.Label()
        Me.vol_snapReserved = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.vol_size = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.vol_flexvolName = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.vol_QtreeCount = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.vol_lunProvisionedPct = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.vol_LunProvisioned = New System.Windows.Forms.Label()
        Me.vol_luncount = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox_AggrSummary = New System.Windows.Forms.GroupBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.aggr_dtype = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.aggr_dcount = New System.Windows.Forms.Label()
        Me.aggr_usableSize = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.aggr_name = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.aggr_VolumeCount = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.aggr_guaranteedPct = New System.Windows.Forms.Label()
        Me.aggr_provisionedPct = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.aggr_guaranteed = New System.Windows.Forms.Label()
        Me.aggr_provisioned = New System.Windows.Forms.Label()
        Me.aggr_rawSize = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox_ControllerSummary = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.controller_lcount = New System.Windows.Forms.Label()
        Me.controller_vcount = New System.Windows.Forms.Label()
        Me.controller_acount = New System.Windows.Forms.Label()
        Me.controller_model = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.controller_lsize = New System.Windows.Forms.Label()
        Me.controller_vsize = New System.Windows.Forms.Label()
        Me.controller_asize = New System.Windows.Forms.Label()
        Me.controller_hname = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.GroupBox_ClusterSummary = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cluster_lcount = New System.Windows.Forms.Label()
        Me.cluster_vcount = New System.Windows.Forms.Label()
        Me.cluster_acount = New System.Windows.Forms.Label()
        Me.cluster_lsize = New System.Windows.Forms.Label()
        Me.cluster_vsize = New System.Windows.Forms.Label()
        Me.cluster_asize = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cluster_model = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cluster_partnerName = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cluster_primaryName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cluster_cname = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.RadioButton_UnitTB = New System.Windows.Forms.RadioButton()
        Me.RadioButton_UnitGB = New System.Windows.Forms.RadioButton()
        Me.GroupBox_LUNSummary = New System.Windows.Forms.GroupBox()
        Me.Label_AllocPct = New System.Windows.Forms.Label()
        Me.Label_AllocPctLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lun_spaceForSnapshots = New System.Windows.Forms.Label()
        Me.Lun_mapped = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Lun_type = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lun_reservedSize = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lun_snapshots = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lun_effectSize = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.lun_name = New System.Windows.Forms.Label()
        Me.lun_reserved = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lun_provisioned = New System.Windows.Forms.Label()
        Me.lun_size = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.GroupBox_iGroupSummary = New System.Windows.Forms.GroupBox()
        Me.igroup_LunReservedPct = New System.Windows.Forms.Label()
        Me.igroup_LunReserved = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.igroup_qtreeCount = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.igroup_LunGuaranteedPct = New System.Windows.Forms.Label()
        Me.igroup_lunProvisionedPctage = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.igroup_LunGuaranteed = New System.Windows.Forms.Label()
        Me.igroup_LunProvisioned = New System.Windows.Forms.Label()
        Me.igroup_usableSize = New System.Windows.Forms.Label()
        Me.igroup_Luncount = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox_FlexvolSummary.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox_AggrSummary.SuspendLayout()
        Me.GroupBox_ControllerSummary.SuspendLayout()
        Me.GroupBox_ClusterSummary.SuspendLayout()
        Me.GroupBox_LUNSummary.SuspendLayout()
        Me.GroupBox_iGroupSummary.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_FlexvolSummary
        '
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.GroupBox2)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label8)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_usableSize)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_snapReserved)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label6)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label7)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_size)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label3)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label99)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label94)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_flexvolName)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label15)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_QtreeCount)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label16)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_lunProvisionedPct)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label21)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_LunProvisioned)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.vol_luncount)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label23)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label24)
        Me.GroupBox_FlexvolSummary.Controls.Add(Me.Label26)
        Me.GroupBox_FlexvolSummary.Location = New System.Drawing.Point(891, 20)
        Me.GroupBox_FlexvolSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_FlexvolSummary.Name = "GroupBox_FlexvolSummary"
        Me.GroupBox_FlexvolSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_FlexvolSummary.Size = New System.Drawing.Size(290, 372)
        Me.GroupBox_FlexvolSummary.TabIndex = 42
        Me.GroupBox_FlexvolSummary.TabStop = False
        Me.GroupBox_FlexvolSummary.Text = "Flexvol Summary"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.vol_LunEffeSizePct)
        Me.GroupBox2.Controls.Add(Me.vol_lunAllocated)
        Me.GroupBox2.Controls.Add(Me.vol_lunEffSize)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.vol_LunAllocatedPct)
        Me.GroupBox2.Controls.Add(Me.vol_LunSnapshotPct)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.vol_lunSnapshots)
        Me.GroupBox2.Controls.Add(Me.vol_LunReservedPct)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.vol_lunReserved)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 169)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(274, 119)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        '
        'vol_LunEffeSizePct
        '
        Me.vol_LunEffeSizePct.BackColor = System.Drawing.SystemColors.Control
        Me.vol_LunEffeSizePct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_LunEffeSizePct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_LunEffeSizePct.Location = New System.Drawing.Point(183, 87)
        Me.vol_LunEffeSizePct.Name = "vol_LunEffeSizePct"
        Me.vol_LunEffeSizePct.Size = New System.Drawing.Size(48, 20)
        Me.vol_LunEffeSizePct.TabIndex = 68
        Me.vol_LunEffeSizePct.Text = "0 %"
        Me.vol_LunEffeSizePct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_lunAllocated
        '
        Me.vol_lunAllocated.BackColor = System.Drawing.SystemColors.Info
        Me.vol_lunAllocated.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_lunAllocated.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_lunAllocated.Location = New System.Drawing.Point(97, 12)
        Me.vol_lunAllocated.Name = "vol_lunAllocated"
        Me.vol_lunAllocated.Size = New System.Drawing.Size(80, 20)
        Me.vol_lunAllocated.TabIndex = 37
        Me.vol_lunAllocated.Text = "0"
        Me.vol_lunAllocated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_lunEffSize
        '
        Me.vol_lunEffSize.BackColor = System.Drawing.SystemColors.Info
        Me.vol_lunEffSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_lunEffSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_lunEffSize.Location = New System.Drawing.Point(97, 87)
        Me.vol_lunEffSize.Name = "vol_lunEffSize"
        Me.vol_lunEffSize.Size = New System.Drawing.Size(80, 20)
        Me.vol_lunEffSize.TabIndex = 67
        Me.vol_lunEffSize.Text = "0"
        Me.vol_lunEffSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label25.Location = New System.Drawing.Point(6, 15)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(60, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Allocated"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label34.Location = New System.Drawing.Point(6, 91)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(86, 13)
        Me.Label34.TabIndex = 66
        Me.Label34.Text = "Effective Size"
        '
        'vol_LunAllocatedPct
        '
        Me.vol_LunAllocatedPct.BackColor = System.Drawing.SystemColors.Control
        Me.vol_LunAllocatedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_LunAllocatedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_LunAllocatedPct.Location = New System.Drawing.Point(183, 12)
        Me.vol_LunAllocatedPct.Name = "vol_LunAllocatedPct"
        Me.vol_LunAllocatedPct.Size = New System.Drawing.Size(48, 20)
        Me.vol_LunAllocatedPct.TabIndex = 45
        Me.vol_LunAllocatedPct.Text = "0 %"
        Me.vol_LunAllocatedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_LunSnapshotPct
        '
        Me.vol_LunSnapshotPct.BackColor = System.Drawing.SystemColors.Control
        Me.vol_LunSnapshotPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_LunSnapshotPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_LunSnapshotPct.Location = New System.Drawing.Point(183, 37)
        Me.vol_LunSnapshotPct.Name = "vol_LunSnapshotPct"
        Me.vol_LunSnapshotPct.Size = New System.Drawing.Size(48, 20)
        Me.vol_LunSnapshotPct.TabIndex = 64
        Me.vol_LunSnapshotPct.Text = "0 %"
        Me.vol_LunSnapshotPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(6, 64)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 49
        Me.Label27.Text = "FSR"
        Me.ToolTip1.SetToolTip(Me.Label27, "Fractional Space Reservation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Space required for space" & _
        " reservation if a snapshot is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "taken on this volume.")
        '
        'vol_lunSnapshots
        '
        Me.vol_lunSnapshots.BackColor = System.Drawing.SystemColors.Info
        Me.vol_lunSnapshots.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_lunSnapshots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_lunSnapshots.Location = New System.Drawing.Point(97, 37)
        Me.vol_lunSnapshots.Name = "vol_lunSnapshots"
        Me.vol_lunSnapshots.Size = New System.Drawing.Size(80, 20)
        Me.vol_lunSnapshots.TabIndex = 63
        Me.vol_lunSnapshots.Text = "0"
        Me.vol_lunSnapshots.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_LunReservedPct
        '
        Me.vol_LunReservedPct.BackColor = System.Drawing.SystemColors.Control
        Me.vol_LunReservedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_LunReservedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_LunReservedPct.Location = New System.Drawing.Point(183, 60)
        Me.vol_LunReservedPct.Name = "vol_LunReservedPct"
        Me.vol_LunReservedPct.Size = New System.Drawing.Size(48, 20)
        Me.vol_LunReservedPct.TabIndex = 51
        Me.vol_LunReservedPct.Text = "0 %"
        Me.vol_LunReservedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label28.Location = New System.Drawing.Point(6, 40)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 13)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "Snapshots"
        '
        'vol_lunReserved
        '
        Me.vol_lunReserved.BackColor = System.Drawing.SystemColors.Info
        Me.vol_lunReserved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_lunReserved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_lunReserved.Location = New System.Drawing.Point(97, 60)
        Me.vol_lunReserved.Name = "vol_lunReserved"
        Me.vol_lunReserved.Size = New System.Drawing.Size(80, 20)
        Me.vol_lunReserved.TabIndex = 50
        Me.vol_lunReserved.Text = "0"
        Me.vol_lunReserved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(89, 71)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 13)
        Me.Label29.TabIndex = 65
        Me.Label29.Text = "______________"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.Location = New System.Drawing.Point(191, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "%"
        '
        'vol_usableSize
        '
        Me.vol_usableSize.BackColor = System.Drawing.SystemColors.Info
        Me.vol_usableSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_usableSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_usableSize.Location = New System.Drawing.Point(107, 95)
        Me.vol_usableSize.Name = "vol_usableSize"
        Me.vol_usableSize.Size = New System.Drawing.Size(80, 20)
        Me.vol_usableSize.TabIndex = 33
        Me.vol_usableSize.Text = "0"
        Me.vol_usableSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_snapReserved
        '
        Me.vol_snapReserved.BackColor = System.Drawing.SystemColors.Info
        Me.vol_snapReserved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_snapReserved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_snapReserved.Location = New System.Drawing.Point(107, 67)
        Me.vol_snapReserved.Name = "vol_snapReserved"
        Me.vol_snapReserved.Size = New System.Drawing.Size(80, 20)
        Me.vol_snapReserved.TabIndex = 59
        Me.vol_snapReserved.Text = "0"
        Me.vol_snapReserved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(6, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "- Snap Reserve"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(99, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "______________"
        '
        'vol_size
        '
        Me.vol_size.BackColor = System.Drawing.SystemColors.Info
        Me.vol_size.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_size.Location = New System.Drawing.Point(107, 45)
        Me.vol_size.Name = "vol_size"
        Me.vol_size.Size = New System.Drawing.Size(80, 20)
        Me.vol_size.TabIndex = 57
        Me.vol_size.Text = "0"
        Me.vol_size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(6, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Size"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label99.Location = New System.Drawing.Point(6, 128)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(183, 13)
        Me.Label99.TabIndex = 55
        Me.Label99.Text = "Space for LUNs in this volume:"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label94.Location = New System.Drawing.Point(7, 25)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(39, 13)
        Me.Label94.TabIndex = 55
        Me.Label94.Text = "Name"
        '
        'vol_flexvolName
        '
        Me.vol_flexvolName.BackColor = System.Drawing.SystemColors.Info
        Me.vol_flexvolName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_flexvolName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_flexvolName.Location = New System.Drawing.Point(107, 21)
        Me.vol_flexvolName.Name = "vol_flexvolName"
        Me.vol_flexvolName.Size = New System.Drawing.Size(168, 20)
        Me.vol_flexvolName.TabIndex = 54
        Me.vol_flexvolName.Text = "galdalor1:/vol/vol1"
        Me.vol_flexvolName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 301)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(259, 13)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "__________________________________________"
        '
        'vol_QtreeCount
        '
        Me.vol_QtreeCount.BackColor = System.Drawing.SystemColors.Info
        Me.vol_QtreeCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_QtreeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_QtreeCount.Location = New System.Drawing.Point(107, 340)
        Me.vol_QtreeCount.Name = "vol_QtreeCount"
        Me.vol_QtreeCount.Size = New System.Drawing.Size(80, 20)
        Me.vol_QtreeCount.TabIndex = 47
        Me.vol_QtreeCount.Text = "0"
        Me.vol_QtreeCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(6, 342)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "Qtree Count"
        '
        'vol_lunProvisionedPct
        '
        Me.vol_lunProvisionedPct.BackColor = System.Drawing.SystemColors.Control
        Me.vol_lunProvisionedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_lunProvisionedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_lunProvisionedPct.Location = New System.Drawing.Point(193, 146)
        Me.vol_lunProvisionedPct.Name = "vol_lunProvisionedPct"
        Me.vol_lunProvisionedPct.Size = New System.Drawing.Size(48, 20)
        Me.vol_lunProvisionedPct.TabIndex = 44
        Me.vol_lunProvisionedPct.Text = "0 %"
        Me.vol_lunProvisionedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 113)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(259, 13)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "__________________________________________"
        '
        'vol_LunProvisioned
        '
        Me.vol_LunProvisioned.BackColor = System.Drawing.SystemColors.Info
        Me.vol_LunProvisioned.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_LunProvisioned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_LunProvisioned.Location = New System.Drawing.Point(107, 146)
        Me.vol_LunProvisioned.Name = "vol_LunProvisioned"
        Me.vol_LunProvisioned.Size = New System.Drawing.Size(80, 20)
        Me.vol_LunProvisioned.TabIndex = 35
        Me.vol_LunProvisioned.Text = "0"
        Me.vol_LunProvisioned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'vol_luncount
        '
        Me.vol_luncount.BackColor = System.Drawing.SystemColors.Info
        Me.vol_luncount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.vol_luncount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vol_luncount.Location = New System.Drawing.Point(107, 317)
        Me.vol_luncount.Name = "vol_luncount"
        Me.vol_luncount.Size = New System.Drawing.Size(80, 20)
        Me.vol_luncount.TabIndex = 31
        Me.vol_luncount.Text = "0"
        Me.vol_luncount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(6, 320)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 13)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "LUN Count"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label24.Location = New System.Drawing.Point(6, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Provisioned"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label26.Location = New System.Drawing.Point(6, 98)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(74, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "Usable Size"
        '
        'GroupBox_AggrSummary
        '
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label102)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_dtype)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label55)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_dcount)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_usableSize)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label17)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label98)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label53)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_name)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label1)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_VolumeCount)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label13)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_guaranteedPct)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_provisionedPct)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label11)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_guaranteed)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_provisioned)
        Me.GroupBox_AggrSummary.Controls.Add(Me.aggr_rawSize)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label10)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label9)
        Me.GroupBox_AggrSummary.Controls.Add(Me.Label12)
        Me.GroupBox_AggrSummary.Location = New System.Drawing.Point(595, 20)
        Me.GroupBox_AggrSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_AggrSummary.Name = "GroupBox_AggrSummary"
        Me.GroupBox_AggrSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_AggrSummary.Size = New System.Drawing.Size(290, 305)
        Me.GroupBox_AggrSummary.TabIndex = 43
        Me.GroupBox_AggrSummary.TabStop = False
        Me.GroupBox_AggrSummary.Text = "Aggregate Summary"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label102.Location = New System.Drawing.Point(170, 50)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(18, 13)
        Me.Label102.TabIndex = 58
        Me.Label102.Text = "@"
        '
        'aggr_dtype
        '
        Me.aggr_dtype.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_dtype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_dtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_dtype.Location = New System.Drawing.Point(194, 45)
        Me.aggr_dtype.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.aggr_dtype.Name = "aggr_dtype"
        Me.aggr_dtype.Size = New System.Drawing.Size(60, 20)
        Me.aggr_dtype.TabIndex = 57
        Me.aggr_dtype.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label55.Location = New System.Drawing.Point(6, 50)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(82, 13)
        Me.Label55.TabIndex = 56
        Me.Label55.Text = "Configuration"
        '
        'aggr_dcount
        '
        Me.aggr_dcount.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_dcount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_dcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_dcount.Location = New System.Drawing.Point(130, 45)
        Me.aggr_dcount.Name = "aggr_dcount"
        Me.aggr_dcount.Size = New System.Drawing.Size(34, 20)
        Me.aggr_dcount.TabIndex = 55
        Me.aggr_dcount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aggr_usableSize
        '
        Me.aggr_usableSize.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_usableSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_usableSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_usableSize.Location = New System.Drawing.Point(130, 102)
        Me.aggr_usableSize.Name = "aggr_usableSize"
        Me.aggr_usableSize.Size = New System.Drawing.Size(80, 20)
        Me.aggr_usableSize.TabIndex = 33
        Me.aggr_usableSize.Text = "0"
        Me.aggr_usableSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(6, 105)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Usable Size"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label98.Location = New System.Drawing.Point(6, 136)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(92, 13)
        Me.Label98.TabIndex = 54
        Me.Label98.Text = "Volume Space:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label53.Location = New System.Drawing.Point(6, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(39, 13)
        Me.Label53.TabIndex = 53
        Me.Label53.Text = "Name"
        '
        'aggr_name
        '
        Me.aggr_name.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_name.Location = New System.Drawing.Point(130, 21)
        Me.aggr_name.Name = "aggr_name"
        Me.aggr_name.Size = New System.Drawing.Size(154, 20)
        Me.aggr_name.TabIndex = 52
        Me.aggr_name.Text = "galdalor1:aggr0"
        Me.aggr_name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 197)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(259, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "__________________________________________"
        '
        'aggr_VolumeCount
        '
        Me.aggr_VolumeCount.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_VolumeCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_VolumeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_VolumeCount.Location = New System.Drawing.Point(130, 222)
        Me.aggr_VolumeCount.Name = "aggr_VolumeCount"
        Me.aggr_VolumeCount.Size = New System.Drawing.Size(80, 20)
        Me.aggr_VolumeCount.TabIndex = 47
        Me.aggr_VolumeCount.Text = "0"
        Me.aggr_VolumeCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(6, 225)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Volume Count"
        '
        'aggr_guaranteedPct
        '
        Me.aggr_guaranteedPct.BackColor = System.Drawing.SystemColors.Control
        Me.aggr_guaranteedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_guaranteedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_guaranteedPct.Location = New System.Drawing.Point(217, 176)
        Me.aggr_guaranteedPct.Name = "aggr_guaranteedPct"
        Me.aggr_guaranteedPct.Size = New System.Drawing.Size(48, 20)
        Me.aggr_guaranteedPct.TabIndex = 45
        Me.aggr_guaranteedPct.Text = "0%"
        Me.aggr_guaranteedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'aggr_provisionedPct
        '
        Me.aggr_provisionedPct.BackColor = System.Drawing.SystemColors.Control
        Me.aggr_provisionedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_provisionedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_provisionedPct.Location = New System.Drawing.Point(217, 154)
        Me.aggr_provisionedPct.Name = "aggr_provisionedPct"
        Me.aggr_provisionedPct.Size = New System.Drawing.Size(48, 20)
        Me.aggr_provisionedPct.TabIndex = 44
        Me.aggr_provisionedPct.Text = "0 %"
        Me.aggr_provisionedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 115)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(259, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "__________________________________________"
        '
        'aggr_guaranteed
        '
        Me.aggr_guaranteed.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_guaranteed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_guaranteed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_guaranteed.Location = New System.Drawing.Point(130, 176)
        Me.aggr_guaranteed.Name = "aggr_guaranteed"
        Me.aggr_guaranteed.Size = New System.Drawing.Size(80, 20)
        Me.aggr_guaranteed.TabIndex = 37
        Me.aggr_guaranteed.Text = "0"
        Me.aggr_guaranteed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'aggr_provisioned
        '
        Me.aggr_provisioned.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_provisioned.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_provisioned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_provisioned.Location = New System.Drawing.Point(130, 154)
        Me.aggr_provisioned.Name = "aggr_provisioned"
        Me.aggr_provisioned.Size = New System.Drawing.Size(80, 20)
        Me.aggr_provisioned.TabIndex = 35
        Me.aggr_provisioned.Text = "0"
        Me.aggr_provisioned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'aggr_rawSize
        '
        Me.aggr_rawSize.BackColor = System.Drawing.SystemColors.Info
        Me.aggr_rawSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.aggr_rawSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.aggr_rawSize.Location = New System.Drawing.Point(130, 78)
        Me.aggr_rawSize.Name = "aggr_rawSize"
        Me.aggr_rawSize.Size = New System.Drawing.Size(80, 20)
        Me.aggr_rawSize.TabIndex = 31
        Me.aggr_rawSize.Text = "0"
        Me.aggr_rawSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(6, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Raw Size"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(6, 156)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Provisioned"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(6, 177)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Guaranteed"
        '
        'GroupBox_ControllerSummary
        '
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label49)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label44)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_lcount)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_vcount)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_acount)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_model)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label92)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label91)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label18)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label30)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_lsize)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_vsize)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_asize)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.controller_hname)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label37)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label38)
        Me.GroupBox_ControllerSummary.Controls.Add(Me.Label39)
        Me.GroupBox_ControllerSummary.Location = New System.Drawing.Point(3, 20)
        Me.GroupBox_ControllerSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_ControllerSummary.Name = "GroupBox_ControllerSummary"
        Me.GroupBox_ControllerSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_ControllerSummary.Size = New System.Drawing.Size(290, 305)
        Me.GroupBox_ControllerSummary.TabIndex = 49
        Me.GroupBox_ControllerSummary.TabStop = False
        Me.GroupBox_ControllerSummary.Text = "Controller Summary"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label49.Location = New System.Drawing.Point(231, 92)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(31, 13)
        Me.Label49.TabIndex = 58
        Me.Label49.Text = "Size"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label44.Location = New System.Drawing.Point(134, 92)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 13)
        Me.Label44.TabIndex = 57
        Me.Label44.Text = "Count"
        '
        'controller_lcount
        '
        Me.controller_lcount.BackColor = System.Drawing.SystemColors.Info
        Me.controller_lcount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_lcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_lcount.Location = New System.Drawing.Point(130, 154)
        Me.controller_lcount.Name = "controller_lcount"
        Me.controller_lcount.Size = New System.Drawing.Size(49, 20)
        Me.controller_lcount.TabIndex = 56
        Me.controller_lcount.Text = "0"
        Me.controller_lcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_vcount
        '
        Me.controller_vcount.BackColor = System.Drawing.SystemColors.Info
        Me.controller_vcount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_vcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_vcount.Location = New System.Drawing.Point(130, 129)
        Me.controller_vcount.Name = "controller_vcount"
        Me.controller_vcount.Size = New System.Drawing.Size(49, 20)
        Me.controller_vcount.TabIndex = 55
        Me.controller_vcount.Text = "0"
        Me.controller_vcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_acount
        '
        Me.controller_acount.BackColor = System.Drawing.SystemColors.Info
        Me.controller_acount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_acount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_acount.Location = New System.Drawing.Point(130, 106)
        Me.controller_acount.Name = "controller_acount"
        Me.controller_acount.Size = New System.Drawing.Size(49, 20)
        Me.controller_acount.TabIndex = 54
        Me.controller_acount.Text = "0"
        Me.controller_acount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_model
        '
        Me.controller_model.BackColor = System.Drawing.SystemColors.Info
        Me.controller_model.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_model.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_model.Location = New System.Drawing.Point(130, 45)
        Me.controller_model.Name = "controller_model"
        Me.controller_model.Size = New System.Drawing.Size(135, 20)
        Me.controller_model.TabIndex = 51
        Me.controller_model.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label92.Location = New System.Drawing.Point(6, 48)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(41, 13)
        Me.Label92.TabIndex = 50
        Me.Label92.Text = "Model"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label91.Location = New System.Drawing.Point(6, 25)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(121, 13)
        Me.Label91.TabIndex = 49
        Me.Label91.Text = "Controller Hostname"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 176)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(259, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "__________________________________________"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(259, 13)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "__________________________________________"
        '
        'controller_lsize
        '
        Me.controller_lsize.BackColor = System.Drawing.SystemColors.Info
        Me.controller_lsize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_lsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_lsize.Location = New System.Drawing.Point(185, 154)
        Me.controller_lsize.Name = "controller_lsize"
        Me.controller_lsize.Size = New System.Drawing.Size(80, 20)
        Me.controller_lsize.TabIndex = 37
        Me.controller_lsize.Text = "0"
        Me.controller_lsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_vsize
        '
        Me.controller_vsize.BackColor = System.Drawing.SystemColors.Info
        Me.controller_vsize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_vsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_vsize.Location = New System.Drawing.Point(185, 129)
        Me.controller_vsize.Name = "controller_vsize"
        Me.controller_vsize.Size = New System.Drawing.Size(80, 20)
        Me.controller_vsize.TabIndex = 35
        Me.controller_vsize.Text = "0"
        Me.controller_vsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_asize
        '
        Me.controller_asize.BackColor = System.Drawing.SystemColors.Info
        Me.controller_asize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_asize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_asize.Location = New System.Drawing.Point(185, 106)
        Me.controller_asize.Name = "controller_asize"
        Me.controller_asize.Size = New System.Drawing.Size(80, 20)
        Me.controller_asize.TabIndex = 33
        Me.controller_asize.Text = "0"
        Me.controller_asize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'controller_hname
        '
        Me.controller_hname.BackColor = System.Drawing.SystemColors.Info
        Me.controller_hname.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.controller_hname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.controller_hname.Location = New System.Drawing.Point(130, 21)
        Me.controller_hname.Name = "controller_hname"
        Me.controller_hname.Size = New System.Drawing.Size(135, 20)
        Me.controller_hname.TabIndex = 31
        Me.controller_hname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label37.Location = New System.Drawing.Point(6, 132)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(54, 13)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "Volumes"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label38.Location = New System.Drawing.Point(6, 157)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "LUNs"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label39.Location = New System.Drawing.Point(6, 110)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(71, 13)
        Me.Label39.TabIndex = 11
        Me.Label39.Text = "Aggregates"
        '
        'GroupBox_ClusterSummary
        '
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label19)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label20)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_lcount)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_vcount)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_acount)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_lsize)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_vsize)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_asize)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label50)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label51)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label52)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_model)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label96)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label64)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_partnerName)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label31)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_primaryName)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label4)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.cluster_cname)
        Me.GroupBox_ClusterSummary.Controls.Add(Me.Label45)
        Me.GroupBox_ClusterSummary.Location = New System.Drawing.Point(3, 20)
        Me.GroupBox_ClusterSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_ClusterSummary.Name = "GroupBox_ClusterSummary"
        Me.GroupBox_ClusterSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_ClusterSummary.Size = New System.Drawing.Size(290, 305)
        Me.GroupBox_ClusterSummary.TabIndex = 50
        Me.GroupBox_ClusterSummary.TabStop = False
        Me.GroupBox_ClusterSummary.Text = "Cluster Summary"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(231, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "Size"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(134, 136)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 13)
        Me.Label20.TabIndex = 68
        Me.Label20.Text = "Count"
        '
        'cluster_lcount
        '
        Me.cluster_lcount.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_lcount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_lcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_lcount.Location = New System.Drawing.Point(130, 197)
        Me.cluster_lcount.Name = "cluster_lcount"
        Me.cluster_lcount.Size = New System.Drawing.Size(49, 20)
        Me.cluster_lcount.TabIndex = 67
        Me.cluster_lcount.Text = "0"
        Me.cluster_lcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cluster_vcount
        '
        Me.cluster_vcount.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_vcount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_vcount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_vcount.Location = New System.Drawing.Point(130, 173)
        Me.cluster_vcount.Name = "cluster_vcount"
        Me.cluster_vcount.Size = New System.Drawing.Size(49, 20)
        Me.cluster_vcount.TabIndex = 66
        Me.cluster_vcount.Text = "0"
        Me.cluster_vcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cluster_acount
        '
        Me.cluster_acount.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_acount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_acount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_acount.Location = New System.Drawing.Point(130, 151)
        Me.cluster_acount.Name = "cluster_acount"
        Me.cluster_acount.Size = New System.Drawing.Size(49, 20)
        Me.cluster_acount.TabIndex = 65
        Me.cluster_acount.Text = "0"
        Me.cluster_acount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cluster_lsize
        '
        Me.cluster_lsize.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_lsize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_lsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_lsize.Location = New System.Drawing.Point(185, 197)
        Me.cluster_lsize.Name = "cluster_lsize"
        Me.cluster_lsize.Size = New System.Drawing.Size(80, 20)
        Me.cluster_lsize.TabIndex = 64
        Me.cluster_lsize.Text = "0"
        Me.cluster_lsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cluster_vsize
        '
        Me.cluster_vsize.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_vsize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_vsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_vsize.Location = New System.Drawing.Point(185, 173)
        Me.cluster_vsize.Name = "cluster_vsize"
        Me.cluster_vsize.Size = New System.Drawing.Size(80, 20)
        Me.cluster_vsize.TabIndex = 63
        Me.cluster_vsize.Text = "0"
        Me.cluster_vsize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cluster_asize
        '
        Me.cluster_asize.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_asize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_asize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_asize.Location = New System.Drawing.Point(185, 150)
        Me.cluster_asize.Name = "cluster_asize"
        Me.cluster_asize.Size = New System.Drawing.Size(80, 20)
        Me.cluster_asize.TabIndex = 62
        Me.cluster_asize.Text = "0"
        Me.cluster_asize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label50.Location = New System.Drawing.Point(6, 177)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(54, 13)
        Me.Label50.TabIndex = 61
        Me.Label50.Text = "Volumes"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label51.Location = New System.Drawing.Point(6, 201)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(38, 13)
        Me.Label51.TabIndex = 60
        Me.Label51.Text = "LUNs"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label52.Location = New System.Drawing.Point(6, 154)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(71, 13)
        Me.Label52.TabIndex = 59
        Me.Label52.Text = "Aggregates"
        '
        'cluster_model
        '
        Me.cluster_model.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_model.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_model.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_model.Location = New System.Drawing.Point(130, 92)
        Me.cluster_model.Name = "cluster_model"
        Me.cluster_model.Size = New System.Drawing.Size(135, 20)
        Me.cluster_model.TabIndex = 55
        Me.cluster_model.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label96.Location = New System.Drawing.Point(6, 95)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(41, 13)
        Me.Label96.TabIndex = 54
        Me.Label96.Text = "Model"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label64.Location = New System.Drawing.Point(6, 72)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(108, 13)
        Me.Label64.TabIndex = 55
        Me.Label64.Text = "Partner Hostname"
        '
        'cluster_partnerName
        '
        Me.cluster_partnerName.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_partnerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_partnerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_partnerName.Location = New System.Drawing.Point(130, 67)
        Me.cluster_partnerName.Name = "cluster_partnerName"
        Me.cluster_partnerName.Size = New System.Drawing.Size(135, 20)
        Me.cluster_partnerName.TabIndex = 54
        Me.cluster_partnerName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(6, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(108, 13)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "Primary Hostname"
        '
        'cluster_primaryName
        '
        Me.cluster_primaryName.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_primaryName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_primaryName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_primaryName.Location = New System.Drawing.Point(130, 45)
        Me.cluster_primaryName.Name = "cluster_primaryName"
        Me.cluster_primaryName.Size = New System.Drawing.Size(135, 20)
        Me.cluster_primaryName.TabIndex = 52
        Me.cluster_primaryName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Cluster Name"
        '
        'cluster_cname
        '
        Me.cluster_cname.BackColor = System.Drawing.SystemColors.Info
        Me.cluster_cname.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.cluster_cname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cluster_cname.Location = New System.Drawing.Point(130, 21)
        Me.cluster_cname.Name = "cluster_cname"
        Me.cluster_cname.Size = New System.Drawing.Size(135, 20)
        Me.cluster_cname.TabIndex = 50
        Me.cluster_cname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 115)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(259, 13)
        Me.Label45.TabIndex = 43
        Me.Label45.Text = "__________________________________________"
        '
        'RadioButton_UnitTB
        '
        Me.RadioButton_UnitTB.AutoSize = True
        Me.RadioButton_UnitTB.Location = New System.Drawing.Point(80, 21)
        Me.RadioButton_UnitTB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButton_UnitTB.Name = "RadioButton_UnitTB"
        Me.RadioButton_UnitTB.Size = New System.Drawing.Size(41, 17)
        Me.RadioButton_UnitTB.TabIndex = 42
        Me.RadioButton_UnitTB.Text = "TiB"
        Me.RadioButton_UnitTB.UseVisualStyleBackColor = True
        '
        'RadioButton_UnitGB
        '
        Me.RadioButton_UnitGB.AutoSize = True
        Me.RadioButton_UnitGB.Checked = True
        Me.RadioButton_UnitGB.Location = New System.Drawing.Point(9, 21)
        Me.RadioButton_UnitGB.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RadioButton_UnitGB.Name = "RadioButton_UnitGB"
        Me.RadioButton_UnitGB.Size = New System.Drawing.Size(42, 17)
        Me.RadioButton_UnitGB.TabIndex = 41
        Me.RadioButton_UnitGB.TabStop = True
        Me.RadioButton_UnitGB.Text = "GiB"
        Me.RadioButton_UnitGB.UseVisualStyleBackColor = True
        '
        'GroupBox_LUNSummary
        '
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label_AllocPct)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label_AllocPctLabel)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label2)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label56)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_spaceForSnapshots)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Lun_mapped)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label48)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Lun_type)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label46)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_reservedSize)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label42)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_snapshots)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label41)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label36)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_effectSize)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label33)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label100)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_name)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_reserved)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label57)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label58)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label63)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_provisioned)
        Me.GroupBox_LUNSummary.Controls.Add(Me.lun_size)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label70)
        Me.GroupBox_LUNSummary.Controls.Add(Me.Label72)
        Me.GroupBox_LUNSummary.Location = New System.Drawing.Point(3, 314)
        Me.GroupBox_LUNSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_LUNSummary.Name = "GroupBox_LUNSummary"
        Me.GroupBox_LUNSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_LUNSummary.Size = New System.Drawing.Size(290, 363)
        Me.GroupBox_LUNSummary.TabIndex = 52
        Me.GroupBox_LUNSummary.TabStop = False
        Me.GroupBox_LUNSummary.Text = "LUN Summary"
        '
        'Label_AllocPct
        '
        Me.Label_AllocPct.BackColor = System.Drawing.SystemColors.Info
        Me.Label_AllocPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_AllocPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label_AllocPct.Location = New System.Drawing.Point(185, 144)
        Me.Label_AllocPct.Name = "Label_AllocPct"
        Me.Label_AllocPct.Size = New System.Drawing.Size(80, 20)
        Me.Label_AllocPct.TabIndex = 83
        Me.Label_AllocPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_AllocPctLabel
        '
        Me.Label_AllocPctLabel.AutoSize = True
        Me.Label_AllocPctLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_AllocPctLabel.Location = New System.Drawing.Point(6, 148)
        Me.Label_AllocPctLabel.Name = "Label_AllocPctLabel"
        Me.Label_AllocPctLabel.Size = New System.Drawing.Size(158, 13)
        Me.Label_AllocPctLabel.TabIndex = 82
        Me.Label_AllocPctLabel.Text = "Allocated % of Provisioned"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(10, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Effective Size Calculation"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Label56.Location = New System.Drawing.Point(165, 230)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(16, 16)
        Me.Label56.TabIndex = 80
        Me.Label56.Text = "="
        '
        'lun_spaceForSnapshots
        '
        Me.lun_spaceForSnapshots.BackColor = System.Drawing.SystemColors.Info
        Me.lun_spaceForSnapshots.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_spaceForSnapshots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_spaceForSnapshots.Location = New System.Drawing.Point(101, 226)
        Me.lun_spaceForSnapshots.Name = "lun_spaceForSnapshots"
        Me.lun_spaceForSnapshots.Size = New System.Drawing.Size(61, 20)
        Me.lun_spaceForSnapshots.TabIndex = 79
        Me.lun_spaceForSnapshots.Text = "5 @ 4%"
        Me.lun_spaceForSnapshots.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lun_mapped
        '
        Me.Lun_mapped.BackColor = System.Drawing.SystemColors.Info
        Me.Lun_mapped.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lun_mapped.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Lun_mapped.Location = New System.Drawing.Point(185, 119)
        Me.Lun_mapped.Name = "Lun_mapped"
        Me.Lun_mapped.Size = New System.Drawing.Size(80, 20)
        Me.Lun_mapped.TabIndex = 78
        Me.Lun_mapped.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label48.Location = New System.Drawing.Point(6, 124)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(71, 13)
        Me.Label48.TabIndex = 77
        Me.Label48.Text = "Mapped To"
        '
        'Lun_type
        '
        Me.Lun_type.BackColor = System.Drawing.SystemColors.Info
        Me.Lun_type.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lun_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Lun_type.Location = New System.Drawing.Point(185, 96)
        Me.Lun_type.Name = "Lun_type"
        Me.Lun_type.Size = New System.Drawing.Size(80, 20)
        Me.Lun_type.TabIndex = 76
        Me.Lun_type.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label46.Location = New System.Drawing.Point(6, 100)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(64, 13)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "LUN Type"
        '
        'lun_reservedSize
        '
        Me.lun_reservedSize.BackColor = System.Drawing.SystemColors.Info
        Me.lun_reservedSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_reservedSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_reservedSize.Location = New System.Drawing.Point(185, 252)
        Me.lun_reservedSize.Name = "lun_reservedSize"
        Me.lun_reservedSize.Size = New System.Drawing.Size(80, 20)
        Me.lun_reservedSize.TabIndex = 71
        Me.lun_reservedSize.Text = "0"
        Me.lun_reservedSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(178, 262)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(91, 13)
        Me.Label42.TabIndex = 74
        Me.Label42.Text = "______________"
        '
        'lun_snapshots
        '
        Me.lun_snapshots.BackColor = System.Drawing.SystemColors.Info
        Me.lun_snapshots.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_snapshots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_snapshots.Location = New System.Drawing.Point(185, 226)
        Me.lun_snapshots.Name = "lun_snapshots"
        Me.lun_snapshots.Size = New System.Drawing.Size(80, 20)
        Me.lun_snapshots.TabIndex = 73
        Me.lun_snapshots.Text = "0"
        Me.lun_snapshots.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label41.Location = New System.Drawing.Point(29, 230)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 13)
        Me.Label41.TabIndex = 72
        Me.Label41.Text = "Snapshots"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label36.Location = New System.Drawing.Point(29, 256)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(31, 13)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "FSR"
        Me.ToolTip1.SetToolTip(Me.Label36, "Fractional Space Reservation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Space required for space" & _
        " reservation if a snapshot is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "taken on this volume.")
        '
        'lun_effectSize
        '
        Me.lun_effectSize.BackColor = System.Drawing.SystemColors.Info
        Me.lun_effectSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_effectSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_effectSize.Location = New System.Drawing.Point(185, 278)
        Me.lun_effectSize.Name = "lun_effectSize"
        Me.lun_effectSize.Size = New System.Drawing.Size(80, 20)
        Me.lun_effectSize.TabIndex = 69
        Me.lun_effectSize.Text = "0"
        Me.lun_effectSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label33.Location = New System.Drawing.Point(29, 282)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "Effective Size"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label100.Location = New System.Drawing.Point(6, 25)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(39, 13)
        Me.Label100.TabIndex = 55
        Me.Label100.Text = "Name"
        '
        'lun_name
        '
        Me.lun_name.BackColor = System.Drawing.SystemColors.Info
        Me.lun_name.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_name.Location = New System.Drawing.Point(51, 21)
        Me.lun_name.Name = "lun_name"
        Me.lun_name.Size = New System.Drawing.Size(214, 20)
        Me.lun_name.TabIndex = 54
        Me.lun_name.Text = "galdalor1:/vol/vol1/lun0"
        Me.lun_name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lun_reserved
        '
        Me.lun_reserved.BackColor = System.Drawing.SystemColors.Info
        Me.lun_reserved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_reserved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_reserved.Location = New System.Drawing.Point(185, 73)
        Me.lun_reserved.Name = "lun_reserved"
        Me.lun_reserved.Size = New System.Drawing.Size(80, 20)
        Me.lun_reserved.TabIndex = 50
        Me.lun_reserved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label57.Location = New System.Drawing.Point(6, 77)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(104, 13)
        Me.Label57.TabIndex = 49
        Me.Label57.Text = "LUN Reservation"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 298)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(265, 13)
        Me.Label58.TabIndex = 48
        Me.Label58.Text = "___________________________________________"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(10, 161)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(259, 13)
        Me.Label63.TabIndex = 43
        Me.Label63.Text = "__________________________________________"
        '
        'lun_provisioned
        '
        Me.lun_provisioned.BackColor = System.Drawing.SystemColors.Info
        Me.lun_provisioned.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_provisioned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_provisioned.Location = New System.Drawing.Point(185, 48)
        Me.lun_provisioned.Name = "lun_provisioned"
        Me.lun_provisioned.Size = New System.Drawing.Size(80, 20)
        Me.lun_provisioned.TabIndex = 35
        Me.lun_provisioned.Text = "0"
        Me.lun_provisioned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lun_size
        '
        Me.lun_size.BackColor = System.Drawing.SystemColors.Info
        Me.lun_size.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lun_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lun_size.Location = New System.Drawing.Point(185, 200)
        Me.lun_size.Name = "lun_size"
        Me.lun_size.Size = New System.Drawing.Size(80, 20)
        Me.lun_size.TabIndex = 33
        Me.lun_size.Text = "0"
        Me.lun_size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lun_size, resources.GetString("lun_size.ToolTip"))
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label70.Location = New System.Drawing.Point(6, 51)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(142, 13)
        Me.Label70.TabIndex = 13
        Me.Label70.Text = "LUN Space Provisioned"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label72.Location = New System.Drawing.Point(29, 204)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(88, 13)
        Me.Label72.TabIndex = 11
        Me.Label72.Text = "Allocated Size"
        Me.ToolTip1.SetToolTip(Me.Label72, resources.GetString("Label72.ToolTip"))
        '
        'GroupBox_iGroupSummary
        '
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_LunReservedPct)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_LunReserved)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label75)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label76)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_qtreeCount)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label78)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_LunGuaranteedPct)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_lunProvisionedPctage)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label81)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_LunGuaranteed)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_LunProvisioned)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_usableSize)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.igroup_Luncount)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label87)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label88)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label89)
        Me.GroupBox_iGroupSummary.Controls.Add(Me.Label90)
        Me.GroupBox_iGroupSummary.Enabled = False
        Me.GroupBox_iGroupSummary.Location = New System.Drawing.Point(595, 314)
        Me.GroupBox_iGroupSummary.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_iGroupSummary.Name = "GroupBox_iGroupSummary"
        Me.GroupBox_iGroupSummary.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox_iGroupSummary.Size = New System.Drawing.Size(290, 305)
        Me.GroupBox_iGroupSummary.TabIndex = 53
        Me.GroupBox_iGroupSummary.TabStop = False
        Me.GroupBox_iGroupSummary.Text = "iGroup Summary"
        Me.GroupBox_iGroupSummary.Visible = False
        '
        'igroup_LunReservedPct
        '
        Me.igroup_LunReservedPct.BackColor = System.Drawing.SystemColors.Control
        Me.igroup_LunReservedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_LunReservedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_LunReservedPct.Location = New System.Drawing.Point(237, 151)
        Me.igroup_LunReservedPct.Name = "igroup_LunReservedPct"
        Me.igroup_LunReservedPct.Size = New System.Drawing.Size(48, 20)
        Me.igroup_LunReservedPct.TabIndex = 51
        Me.igroup_LunReservedPct.Text = "0 %"
        Me.igroup_LunReservedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'igroup_LunReserved
        '
        Me.igroup_LunReserved.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_LunReserved.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_LunReserved.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_LunReserved.Location = New System.Drawing.Point(152, 151)
        Me.igroup_LunReserved.Name = "igroup_LunReserved"
        Me.igroup_LunReserved.Size = New System.Drawing.Size(80, 20)
        Me.igroup_LunReserved.TabIndex = 50
        Me.igroup_LunReserved.Text = "0"
        Me.igroup_LunReserved.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label75.Location = New System.Drawing.Point(6, 154)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(130, 13)
        Me.Label75.TabIndex = 49
        Me.Label75.Text = "LUN Space Reserved"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 174)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(259, 13)
        Me.Label76.TabIndex = 48
        Me.Label76.Text = "__________________________________________"
        '
        'igroup_qtreeCount
        '
        Me.igroup_qtreeCount.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_qtreeCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_qtreeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_qtreeCount.Location = New System.Drawing.Point(152, 229)
        Me.igroup_qtreeCount.Name = "igroup_qtreeCount"
        Me.igroup_qtreeCount.Size = New System.Drawing.Size(80, 20)
        Me.igroup_qtreeCount.TabIndex = 47
        Me.igroup_qtreeCount.Text = "0"
        Me.igroup_qtreeCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label78.Location = New System.Drawing.Point(6, 232)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(75, 13)
        Me.Label78.TabIndex = 46
        Me.Label78.Text = "Qtree Count"
        '
        'igroup_LunGuaranteedPct
        '
        Me.igroup_LunGuaranteedPct.BackColor = System.Drawing.SystemColors.Control
        Me.igroup_LunGuaranteedPct.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_LunGuaranteedPct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_LunGuaranteedPct.Location = New System.Drawing.Point(237, 122)
        Me.igroup_LunGuaranteedPct.Name = "igroup_LunGuaranteedPct"
        Me.igroup_LunGuaranteedPct.Size = New System.Drawing.Size(48, 20)
        Me.igroup_LunGuaranteedPct.TabIndex = 45
        Me.igroup_LunGuaranteedPct.Text = "0 %"
        Me.igroup_LunGuaranteedPct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'igroup_lunProvisionedPctage
        '
        Me.igroup_lunProvisionedPctage.BackColor = System.Drawing.SystemColors.Control
        Me.igroup_lunProvisionedPctage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_lunProvisionedPctage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_lunProvisionedPctage.Location = New System.Drawing.Point(237, 93)
        Me.igroup_lunProvisionedPctage.Name = "igroup_lunProvisionedPctage"
        Me.igroup_lunProvisionedPctage.Size = New System.Drawing.Size(48, 20)
        Me.igroup_lunProvisionedPctage.TabIndex = 44
        Me.igroup_lunProvisionedPctage.Text = "0 %"
        Me.igroup_lunProvisionedPctage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(-27, 67)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(259, 13)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "__________________________________________"
        '
        'igroup_LunGuaranteed
        '
        Me.igroup_LunGuaranteed.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_LunGuaranteed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_LunGuaranteed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_LunGuaranteed.Location = New System.Drawing.Point(152, 122)
        Me.igroup_LunGuaranteed.Name = "igroup_LunGuaranteed"
        Me.igroup_LunGuaranteed.Size = New System.Drawing.Size(80, 20)
        Me.igroup_LunGuaranteed.TabIndex = 37
        Me.igroup_LunGuaranteed.Text = "0"
        Me.igroup_LunGuaranteed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'igroup_LunProvisioned
        '
        Me.igroup_LunProvisioned.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_LunProvisioned.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_LunProvisioned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_LunProvisioned.Location = New System.Drawing.Point(152, 93)
        Me.igroup_LunProvisioned.Name = "igroup_LunProvisioned"
        Me.igroup_LunProvisioned.Size = New System.Drawing.Size(80, 20)
        Me.igroup_LunProvisioned.TabIndex = 35
        Me.igroup_LunProvisioned.Text = "0"
        Me.igroup_LunProvisioned.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'igroup_usableSize
        '
        Me.igroup_usableSize.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_usableSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_usableSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_usableSize.Location = New System.Drawing.Point(152, 45)
        Me.igroup_usableSize.Name = "igroup_usableSize"
        Me.igroup_usableSize.Size = New System.Drawing.Size(80, 20)
        Me.igroup_usableSize.TabIndex = 33
        Me.igroup_usableSize.Text = "0"
        Me.igroup_usableSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'igroup_Luncount
        '
        Me.igroup_Luncount.BackColor = System.Drawing.SystemColors.Info
        Me.igroup_Luncount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.igroup_Luncount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.igroup_Luncount.Location = New System.Drawing.Point(152, 197)
        Me.igroup_Luncount.Name = "igroup_Luncount"
        Me.igroup_Luncount.Size = New System.Drawing.Size(80, 20)
        Me.igroup_Luncount.TabIndex = 31
        Me.igroup_Luncount.Text = "0"
        Me.igroup_Luncount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label87.Location = New System.Drawing.Point(6, 200)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(69, 13)
        Me.Label87.TabIndex = 25
        Me.Label87.Text = "LUN Count"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label88.Location = New System.Drawing.Point(6, 96)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(142, 13)
        Me.Label88.TabIndex = 13
        Me.Label88.Text = "LUN Space Provisioned"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label89.Location = New System.Drawing.Point(6, 125)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(142, 13)
        Me.Label89.TabIndex = 21
        Me.Label89.Text = "LUN Space Guaranteed"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label90.Location = New System.Drawing.Point(6, 48)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(74, 13)
        Me.Label90.TabIndex = 11
        Me.Label90.Text = "Usable Size"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton_UnitTB)
        Me.GroupBox1.Controls.Add(Me.RadioButton_UnitGB)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 686)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(1233, 53)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Show Space Consumption (Units)"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Image = My.Resources.Resource1.Error_Round_Red_16_n_p8
        Me.PictureBox1.Location = New System.Drawing.Point(273, 2)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Close")
        '
        'UserControl_ContainerSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_iGroupSummary)
        Me.Controls.Add(Me.GroupBox_LUNSummary)
        Me.Controls.Add(Me.GroupBox_ClusterSummary)
        Me.Controls.Add(Me.GroupBox_ControllerSummary)
        Me.Controls.Add(Me.GroupBox_AggrSummary)
        Me.Controls.Add(Me.GroupBox_FlexvolSummary)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "UserControl_ContainerSummary"
        Me.Size = New System.Drawing.Size(1233, 739)
        Me.GroupBox_FlexvolSummary.ResumeLayout(False)
        Me.GroupBox_FlexvolSummary.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_AggrSummary.ResumeLayout(False)
        Me.GroupBox_AggrSummary.PerformLayout()
        Me.GroupBox_ControllerSummary.ResumeLayout(False)
        Me.GroupBox_ControllerSummary.PerformLayout()
        Me.GroupBox_ClusterSummary.ResumeLayout(False)
        Me.GroupBox_ClusterSummary.PerformLayout()
        Me.GroupBox_LUNSummary.ResumeLayout(False)
        Me.GroupBox_LUNSummary.PerformLayout()
        Me.GroupBox_iGroupSummary.ResumeLayout(False)
        Me.GroupBox_iGroupSummary.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
