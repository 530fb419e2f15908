Partial Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim TreeNodeAdvStyleInfo5 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Dim TreeNodeAdvStyleInfo6 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Dim TreeNodeAdvStyleInfo7 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Dim TreeNodeAdvStyleInfo8 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo
        Me.Label_InBPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_InBPort, "Drag onto an initiator port")
        Me.Label_OutBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_OutBPort.Enabled = False
        Me.Label_OutBPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_OutBPort.Location = New System.Drawing.Point(3, 6)
        Me.Label_OutBPort.Name = "Label_OutBPort"
        Me.Label_OutBPort.Size = New System.Drawing.Size(49, 21)
        Me.Label_OutBPort.TabIndex = 89
        Me.Label_OutBPort.Tag = "Out B"
        Me.Label_OutBPort.Text = "Out B"
        Me.Label_OutBPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_OutBPort, "Drag onto an initiator port")
        Me.Label_OutAPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_OutAPort.Enabled = False
        Me.Label_OutAPort.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_OutAPort.Location = New System.Drawing.Point(178, 6)
        Me.Label_OutAPort.Name = "Label_OutAPort"
        Me.Label_OutAPort.Size = New System.Drawing.Size(49, 21)
        Me.Label_OutAPort.TabIndex = 90
        Me.Label_OutAPort.Tag = "Out A"
        Me.Label_OutAPort.Text = "Out A"
        Me.Label_OutAPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label_OutAPort, "Drag onto an initiator port")
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label7.Location = New System.Drawing.Point(61, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 16)
        Me.Label7.TabIndex = 92
        Me.Label7.Tag = "In A"
        Me.Label7.Text = "___"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label7, "Drag onto an initiator port")
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label8.Location = New System.Drawing.Point(135, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 16)
        Me.Label8.TabIndex = 93
        Me.Label8.Tag = "In A"
        Me.Label8.Text = "___"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label8, "Drag onto an initiator port")
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label10.Location = New System.Drawing.Point(142, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 16)
        Me.Label10.TabIndex = 96
        Me.Label10.Tag = "In A"
        Me.Label10.Text = "___"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label10, "Drag onto an initiator port")
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label11.Location = New System.Drawing.Point(68, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 16)
        Me.Label11.TabIndex = 95
        Me.Label11.Tag = "In A"
        Me.Label11.Text = "___"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label11, "Drag onto an initiator port")
        Me.Button_DS4243_CabinetBottom.Location = New System.Drawing.Point(7, 54)
        Me.Button_DS4243_CabinetBottom.Name = "Button_DS4243_CabinetBottom"
        Me.Button_DS4243_CabinetBottom.Size = New System.Drawing.Size(66, 29)
        Me.Button_DS4243_CabinetBottom.TabIndex = 66
        Me.Button_DS4243_CabinetBottom.Text = "Bottom"
        Me.Button_DS4243_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.Button_DS4243_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U ca" & _
                "binet.")
        Me.Button_DS4243_CabinetBottom.UseVisualStyleBackColor = True
        Me.Button_DS4243_CabinetTop.Location = New System.Drawing.Point(7, 23)
        Me.Button_DS4243_CabinetTop.Name = "Button_DS4243_CabinetTop"
        Me.Button_DS4243_CabinetTop.Size = New System.Drawing.Size(66, 29)
        Me.Button_DS4243_CabinetTop.TabIndex = 65
        Me.Button_DS4243_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.Button_DS4243_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabin" & _
                "et.")
        Me.Button_DS4243_CabinetTop.UseVisualStyleBackColor = True
        Me.Label_DS4243_2000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS4243_2000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS4243_2000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS4243_2000ATA.Location = New System.Drawing.Point(17, 263)
        Me.Label_DS4243_2000ATA.Name = "Label_DS4243_2000ATA"
        Me.Label_DS4243_2000ATA.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS4243_2000ATA.TabIndex = 85
        Me.Label_DS4243_2000ATA.Tag = "2000ATA"
        Me.Label_DS4243_2000ATA.Text = "2000 ATA"
        Me.Label_DS4243_2000ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS4243_2000ATA, "Drag onto a disk type slot or click to fill in.")
        Me.Label_DS4243_1000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS4243_1000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS4243_1000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS4243_1000ATA.Location = New System.Drawing.Point(17, 239)
        Me.Label_DS4243_1000ATA.Name = "Label_DS4243_1000ATA"
        Me.Label_DS4243_1000ATA.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS4243_1000ATA.TabIndex = 83
        Me.Label_DS4243_1000ATA.Tag = "1000ATA"
        Me.Label_DS4243_1000ATA.Text = "1000 ATA"
        Me.Label_DS4243_1000ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS4243_1000ATA, "Drag onto a disk type slot or click to fill in.")
        Me.Label_DS4243_600SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS4243_600SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS4243_600SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS4243_600SAS.Location = New System.Drawing.Point(17, 215)
        Me.Label_DS4243_600SAS.Name = "Label_DS4243_600SAS"
        Me.Label_DS4243_600SAS.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS4243_600SAS.TabIndex = 82
        Me.Label_DS4243_600SAS.Tag = "600SAS"
        Me.Label_DS4243_600SAS.Text = "600SAS 15k RPM"
        Me.Label_DS4243_600SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS4243_600SAS, "Drag onto a disk type slot or click to fill in.")
        Me.Label_DS4243_450SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS4243_450SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS4243_450SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS4243_450SAS.Location = New System.Drawing.Point(17, 190)
        Me.Label_DS4243_450SAS.Name = "Label_DS4243_450SAS"
        Me.Label_DS4243_450SAS.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS4243_450SAS.TabIndex = 80
        Me.Label_DS4243_450SAS.Tag = "450SAS"
        Me.Label_DS4243_450SAS.Text = "450SAS 15k RPM"
        Me.Label_DS4243_450SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS4243_450SAS, "Drag onto a disk type slot or click to fill in.")
        Me.Button_DS2246_CabinetBottom.Location = New System.Drawing.Point(7, 54)
        Me.Button_DS2246_CabinetBottom.Name = "Button_DS2246_CabinetBottom"
        Me.Button_DS2246_CabinetBottom.Size = New System.Drawing.Size(66, 29)
        Me.Button_DS2246_CabinetBottom.TabIndex = 66
        Me.Button_DS2246_CabinetBottom.Text = "Bottom"
        Me.Button_DS2246_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.Button_DS2246_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U ca" & _
                "binet.")
        Me.Button_DS2246_CabinetBottom.UseVisualStyleBackColor = True
        Me.Button_DS2246_CabinetTop.Location = New System.Drawing.Point(6, 23)
        Me.Button_DS2246_CabinetTop.Name = "Button_DS2246_CabinetTop"
        Me.Button_DS2246_CabinetTop.Size = New System.Drawing.Size(66, 29)
        Me.Button_DS2246_CabinetTop.TabIndex = 65
        Me.Button_DS2246_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.Button_DS2246_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabin" & _
                "et.")
        Me.Button_DS2246_CabinetTop.UseVisualStyleBackColor = True
        Me.Label_DS2246_450SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS2246_450SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS2246_450SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS2246_450SAS.Location = New System.Drawing.Point(18, 190)
        Me.Label_DS2246_450SAS.Name = "Label_DS2246_450SAS"
        Me.Label_DS2246_450SAS.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS2246_450SAS.TabIndex = 82
        Me.Label_DS2246_450SAS.Tag = "450SAS10K"
        Me.Label_DS2246_450SAS.Text = "450SAS 10k RPM"
        Me.Label_DS2246_450SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS2246_450SAS, "Drag onto a disk type slot or click to fill in.")
        Me.Label_DS2246_600SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_DS2246_600SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_DS2246_600SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label_DS2246_600SAS.Location = New System.Drawing.Point(19, 213)
        Me.Label_DS2246_600SAS.Name = "Label_DS2246_600SAS"
        Me.Label_DS2246_600SAS.Size = New System.Drawing.Size(119, 21)
        Me.Label_DS2246_600SAS.TabIndex = 80
        Me.Label_DS2246_600SAS.Tag = "600SAS10K"
        Me.Label_DS2246_600SAS.Text = "600SAS 10k RPM"
        Me.Label_DS2246_600SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.Label_DS2246_600SAS, "Drag onto a disk type slot or click to fill in.")
        Me.btnDS4486_CabinetBottom.Location = New System.Drawing.Point(7, 54)
        Me.btnDS4486_CabinetBottom.Name = "btnDS4486_CabinetBottom"
        Me.btnDS4486_CabinetBottom.Size = New System.Drawing.Size(66, 29)
        Me.btnDS4486_CabinetBottom.TabIndex = 66
        Me.btnDS4486_CabinetBottom.Text = "Bottom"
        Me.btnDS4486_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.btnDS4486_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U ca" & _
                "binet.")
        Me.btnDS4486_CabinetBottom.UseVisualStyleBackColor = True
        Me.btnDS4486_CabinetTop.Location = New System.Drawing.Point(6, 23)
        Me.btnDS4486_CabinetTop.Name = "btnDS4486_CabinetTop"
        Me.btnDS4486_CabinetTop.Size = New System.Drawing.Size(66, 29)
        Me.btnDS4486_CabinetTop.TabIndex = 65
        Me.btnDS4486_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.btnDS4486_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabin" & _
                "et.")
        Me.btnDS4486_CabinetTop.UseVisualStyleBackColor = True
        Me.lblDS4486_QuickLink3000MSATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDS4486_QuickLink3000MSATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDS4486_QuickLink3000MSATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblDS4486_QuickLink3000MSATA.Location = New System.Drawing.Point(18, 190)
        Me.lblDS4486_QuickLink3000MSATA.Name = "lblDS4486_QuickLink3000MSATA"
        Me.lblDS4486_QuickLink3000MSATA.Size = New System.Drawing.Size(155, 21)
        Me.lblDS4486_QuickLink3000MSATA.TabIndex = 82
        Me.lblDS4486_QuickLink3000MSATA.Tag = "3000MSATA"
        Me.lblDS4486_QuickLink3000MSATA.Text = "3000MSATA 7.2k RPM"
        Me.lblDS4486_QuickLink3000MSATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDS4486_QuickLink3000MSATA, "Drag onto a disk type slot or click to fill in.")
        Me.btnDS4246_CabinetBottom.Location = New System.Drawing.Point(7, 54)
        Me.btnDS4246_CabinetBottom.Name = "btnDS4246_CabinetBottom"
        Me.btnDS4246_CabinetBottom.Size = New System.Drawing.Size(66, 29)
        Me.btnDS4246_CabinetBottom.TabIndex = 66
        Me.btnDS4246_CabinetBottom.Text = "Bottom"
        Me.btnDS4246_CabinetBottom.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.ToolTip1.SetToolTip(Me.btnDS4246_CabinetBottom, "Auto populate Cabinet slots with positions for the bottom half of a GaldaLor 42U ca" & _
                "binet.")
        Me.btnDS4246_CabinetBottom.UseVisualStyleBackColor = True
        Me.btnDS4246_CabinetTop.Location = New System.Drawing.Point(7, 23)
        Me.btnDS4246_CabinetTop.Name = "btnDS4246_CabinetTop"
        Me.btnDS4246_CabinetTop.Size = New System.Drawing.Size(66, 29)
        Me.btnDS4246_CabinetTop.TabIndex = 65
        Me.btnDS4246_CabinetTop.Text = "Top"
        Me.ToolTip1.SetToolTip(Me.btnDS4246_CabinetTop, "Auto populate Cabinet slots with positions for the top half of a GaldaLor 42U cabin" & _
                "et.")
        Me.btnDS4246_CabinetTop.UseVisualStyleBackColor = True
        Me.lblDS4246_2000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDS4246_2000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDS4246_2000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblDS4246_2000ATA.Location = New System.Drawing.Point(17, 263)
        Me.lblDS4246_2000ATA.Name = "lblDS4246_2000ATA"
        Me.lblDS4246_2000ATA.Size = New System.Drawing.Size(119, 21)
        Me.lblDS4246_2000ATA.TabIndex = 85
        Me.lblDS4246_2000ATA.Tag = "2000ATA"
        Me.lblDS4246_2000ATA.Text = "2000 ATA"
        Me.lblDS4246_2000ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDS4246_2000ATA, "Drag onto a disk type slot or click to fill in.")
        Me.lblDS4246_1000ATA.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDS4246_1000ATA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDS4246_1000ATA.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblDS4246_1000ATA.Location = New System.Drawing.Point(17, 239)
        Me.lblDS4246_1000ATA.Name = "lblDS4246_1000ATA"
        Me.lblDS4246_1000ATA.Size = New System.Drawing.Size(119, 21)
        Me.lblDS4246_1000ATA.TabIndex = 83
        Me.lblDS4246_1000ATA.Tag = "1000ATA"
        Me.lblDS4246_1000ATA.Text = "1000 ATA"
        Me.lblDS4246_1000ATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDS4246_1000ATA, "Drag onto a disk type slot or click to fill in.")
        Me.lblDS4246_600SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDS4246_600SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDS4246_600SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblDS4246_600SAS.Location = New System.Drawing.Point(17, 215)
        Me.lblDS4246_600SAS.Name = "lblDS4246_600SAS"
        Me.lblDS4246_600SAS.Size = New System.Drawing.Size(119, 21)
        Me.lblDS4246_600SAS.TabIndex = 82
        Me.lblDS4246_600SAS.Tag = "600SAS"
        Me.lblDS4246_600SAS.Text = "600SAS 15k RPM"
        Me.lblDS4246_600SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDS4246_600SAS, "Drag onto a disk type slot or click to fill in.")
        Me.lblDS4246_450SAS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblDS4246_450SAS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDS4246_450SAS.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblDS4246_450SAS.Location = New System.Drawing.Point(17, 190)
        Me.lblDS4246_450SAS.Name = "lblDS4246_450SAS"
        Me.lblDS4246_450SAS.Size = New System.Drawing.Size(119, 21)
        Me.lblDS4246_450SAS.TabIndex = 80
        Me.lblDS4246_450SAS.Tag = "450SAS"
        Me.lblDS4246_450SAS.Text = "450SAS 15k RPM"
        Me.lblDS4246_450SAS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lblDS4246_450SAS, "Drag onto a disk type slot or click to fill in.")
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox_PartnerFilerInitPorts)
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox_PrimaryFilerInitPorts)
        Me.GroupBox_StackMapping.Controls.Add(Me.GroupBox2)
        Me.GroupBox_StackMapping.Location = New System.Drawing.Point(3, 608)
        Me.GroupBox_StackMapping.Name = "GroupBox_StackMapping"
        Me.GroupBox_StackMapping.Size = New System.Drawing.Size(754, 333)
        Me.GroupBox_StackMapping.TabIndex = 52
        Me.GroupBox_StackMapping.TabStop = False
        Me.GroupBox_StackMapping.Text = "Disk Stack Port Mapping"
        Me.GroupBox_PartnerFilerInitPorts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_PartnerFilerInitPorts.Controls.Add(Me.GroupBox_FMC_Switch_LocationB)
        Me.GroupBox_PartnerFilerInitPorts.Controls.Add(Me.TreeViewAdv_PartnerInitPorts)
        Me.GroupBox_PartnerFilerInitPorts.Location = New System.Drawing.Point(479, 23)
        Me.GroupBox_PartnerFilerInitPorts.Name = "GroupBox_PartnerFilerInitPorts"
        Me.GroupBox_PartnerFilerInitPorts.Size = New System.Drawing.Size(216, 302)
        Me.GroupBox_PartnerFilerInitPorts.TabIndex = 55
        Me.GroupBox_PartnerFilerInitPorts.TabStop = False
        Me.GroupBox_PartnerFilerInitPorts.Text = "Partner Filer Ports"
        Me.GroupBox_FMC_Switch_LocationB.Controls.Add(Me.TreeViewAdv_SwitchPorts_B)
        Me.GroupBox_FMC_Switch_LocationB.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_FMC_Switch_LocationB.Name = "GroupBox_FMC_Switch_LocationB"
        Me.GroupBox_FMC_Switch_LocationB.Size = New System.Drawing.Size(216, 302)
        Me.GroupBox_FMC_Switch_LocationB.TabIndex = 56
        Me.GroupBox_FMC_Switch_LocationB.TabStop = False
        Me.GroupBox_FMC_Switch_LocationB.Text = "Switch - Location B"
        Me.GroupBox_FMC_Switch_LocationB.Visible = False
        Me.TreeViewAdv_SwitchPorts_B.AllowDrop = True
        Me.TreeViewAdv_SwitchPorts_B.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo5.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_SwitchPorts_B.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo5)})
        Me.TreeViewAdv_SwitchPorts_B.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_SwitchPorts_B.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_SwitchPorts_B.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_SwitchPorts_B.Name = "TreeViewAdv_SwitchPorts_B"
        Me.TreeViewAdv_SwitchPorts_B.Size = New System.Drawing.Size(210, 281)
        Me.TreeViewAdv_SwitchPorts_B.TabIndex = 100
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_SwitchPorts_B.ToolTipControl.Text = "toolTip"
        Me.TreeViewAdv_PartnerInitPorts.AllowDrop = True
        Me.TreeViewAdv_PartnerInitPorts.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo6.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_PartnerInitPorts.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo6)})
        Me.TreeViewAdv_PartnerInitPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_PartnerInitPorts.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_PartnerInitPorts.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_PartnerInitPorts.Name = "TreeViewAdv_PartnerInitPorts"
        Me.TreeViewAdv_PartnerInitPorts.Size = New System.Drawing.Size(210, 281)
        Me.TreeViewAdv_PartnerInitPorts.TabIndex = 57
        Me.TreeViewAdv_PartnerInitPorts.Text = "TreeViewAdv1"
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_PartnerInitPorts.ToolTipControl.Text = "toolTip"
        Me.GroupBox_PrimaryFilerInitPorts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_PrimaryFilerInitPorts.Controls.Add(Me.TreeViewAdv_PrimaryInitPorts)
        Me.GroupBox_PrimaryFilerInitPorts.Controls.Add(Me.GroupBox_FMC_Switch_LocationA)
        Me.GroupBox_PrimaryFilerInitPorts.Location = New System.Drawing.Point(7, 23)
        Me.GroupBox_PrimaryFilerInitPorts.Name = "GroupBox_PrimaryFilerInitPorts"
        Me.GroupBox_PrimaryFilerInitPorts.Size = New System.Drawing.Size(216, 302)
        Me.GroupBox_PrimaryFilerInitPorts.TabIndex = 54
        Me.GroupBox_PrimaryFilerInitPorts.TabStop = False
        Me.GroupBox_PrimaryFilerInitPorts.Text = "Primary Filer Ports"
        Me.TreeViewAdv_PrimaryInitPorts.AllowDrop = True
        Me.TreeViewAdv_PrimaryInitPorts.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo7.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_PrimaryInitPorts.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo7)})
        Me.TreeViewAdv_PrimaryInitPorts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_PrimaryInitPorts.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_PrimaryInitPorts.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_PrimaryInitPorts.Name = "TreeViewAdv_PrimaryInitPorts"
        Me.TreeViewAdv_PrimaryInitPorts.Size = New System.Drawing.Size(210, 281)
        Me.TreeViewAdv_PrimaryInitPorts.TabIndex = 56
        Me.TreeViewAdv_PrimaryInitPorts.Text = "TreeViewAdv1"
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_PrimaryInitPorts.ToolTipControl.Text = "toolTip"
        Me.GroupBox_FMC_Switch_LocationA.Controls.Add(Me.TreeViewAdv_SwitchPorts_A)
        Me.GroupBox_FMC_Switch_LocationA.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_FMC_Switch_LocationA.Name = "GroupBox_FMC_Switch_LocationA"
        Me.GroupBox_FMC_Switch_LocationA.Size = New System.Drawing.Size(216, 302)
        Me.GroupBox_FMC_Switch_LocationA.TabIndex = 55
        Me.GroupBox_FMC_Switch_LocationA.TabStop = False
        Me.GroupBox_FMC_Switch_LocationA.Text = "Switch - Location A"
        Me.GroupBox_FMC_Switch_LocationA.Visible = False
        Me.TreeViewAdv_SwitchPorts_A.AllowDrop = True
        Me.TreeViewAdv_SwitchPorts_A.AllowKeyboardSearch = False
        TreeNodeAdvStyleInfo8.EnsureDefaultOptionedChild = True
        Me.TreeViewAdv_SwitchPorts_A.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo8)})
        Me.TreeViewAdv_SwitchPorts_A.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Name = "helpText"
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Size = New System.Drawing.Size(49, 15)
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.TabIndex = 0
        Me.TreeViewAdv_SwitchPorts_A.HelpTextControl.Text = "help text"
        Me.TreeViewAdv_SwitchPorts_A.Location = New System.Drawing.Point(3, 18)
        Me.TreeViewAdv_SwitchPorts_A.Name = "TreeViewAdv_SwitchPorts_A"
        Me.TreeViewAdv_SwitchPorts_A.Size = New System.Drawing.Size(210, 281)
        Me.TreeViewAdv_SwitchPorts_A.TabIndex = 99
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Name = "toolTip"
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Size = New System.Drawing.Size(41, 15)
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.TabIndex = 1
        Me.TreeViewAdv_SwitchPorts_A.ToolTipControl.Text = "toolTip"
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Panel_diskstacks_In)
        Me.GroupBox2.Controls.Add(Me.Panel_Diskstacks_Out)
        Me.GroupBox2.Controls.Add(Me.ListBox_StackList)
        Me.GroupBox2.Location = New System.Drawing.Point(230, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(243, 302)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Disk Stacks"
        Me.Panel_diskstacks_In.Controls.Add(Me.Label_InAPort)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label_InBPort)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label8)
        Me.Panel_diskstacks_In.Controls.Add(Me.CheckBox_TieA)
        Me.Panel_diskstacks_In.Controls.Add(Me.Label7)
        Me.Panel_diskstacks_In.Location = New System.Drawing.Point(10, 19)
        Me.Panel_diskstacks_In.Name = "Panel_diskstacks_In"
        Me.Panel_diskstacks_In.Size = New System.Drawing.Size(224, 26)
        Me.Panel_diskstacks_In.TabIndex = 99
        Me.CheckBox_TieA.AutoSize = True
        Me.CheckBox_TieA.Location = New System.Drawing.Point(104, 5)
        Me.CheckBox_TieA.Name = "CheckBox_TieA"
        Me.CheckBox_TieA.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_TieA.TabIndex = 91
        Me.CheckBox_TieA.UseVisualStyleBackColor = True
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label11)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label10)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label_OutBPort)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.Label_OutAPort)
        Me.Panel_Diskstacks_Out.Controls.Add(Me.CheckBox_TieBPorts)
        Me.Panel_Diskstacks_Out.Location = New System.Drawing.Point(7, 246)
        Me.Panel_Diskstacks_Out.Name = "Panel_Diskstacks_Out"
        Me.Panel_Diskstacks_Out.Size = New System.Drawing.Size(229, 35)
        Me.Panel_Diskstacks_Out.TabIndex = 98
        Me.CheckBox_TieBPorts.AutoSize = True
        Me.CheckBox_TieBPorts.Location = New System.Drawing.Point(104, 7)
        Me.CheckBox_TieBPorts.Name = "CheckBox_TieBPorts"
        Me.CheckBox_TieBPorts.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox_TieBPorts.TabIndex = 94
        Me.CheckBox_TieBPorts.UseVisualStyleBackColor = True
        Me.ListBox_StackList.FormattingEnabled = True
        Me.ListBox_StackList.ItemHeight = 16
        Me.ListBox_StackList.Location = New System.Drawing.Point(14, 58)
        Me.ListBox_StackList.Name = "ListBox_StackList"
        Me.ListBox_StackList.Size = New System.Drawing.Size(221, 180)
        Me.ListBox_StackList.TabIndex = 2
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider2.ContainerControl = Me
        Me.GroupBox4.Controls.Add(Me.TabControlAdv1)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 91)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(754, 510)
        Me.GroupBox4.TabIndex = 53
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Disk Shelf Stack"
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DS14)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DS4243)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DS2246)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DS4486)
        Me.TabControlAdv1.Controls.Add(Me.TabPageAdv_DS4246)
        Me.TabControlAdv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlAdv1.Location = New System.Drawing.Point(3, 18)
        Me.TabControlAdv1.Name = "TabControlAdv1"
        Me.TabControlAdv1.Size = New System.Drawing.Size(748, 489)
        Me.TabControlAdv1.TabIndex = 0
        Me.TabPageAdv_DS14.Controls.Add(Me.GroupBox_Stack)
        Me.TabPageAdv_DS14.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_DS14.Name = "TabPageAdv_DS14"
        Me.TabPageAdv_DS14.Size = New System.Drawing.Size(745, 459)
        Me.TabPageAdv_DS14.TabIndex = 1
        Me.TabPageAdv_DS14.Text = "DS14"
        Me.TabPageAdv_DS14.ThemesEnabled = False
        Me.TabPageAdv_DS4243.Controls.Add(Me.GroupBox_DS4243)
        Me.TabPageAdv_DS4243.Location = New System.Drawing.Point(1, 28)
        Me.TabPageAdv_DS4243.Name = "TabPageAdv_DS4243"
        Me.TabPageAdv_DS4243.Size = New System.Drawing.Size(745, 459)
        Me.TabPageAdv_DS4243.TabIndex = 1
        Me.TabPageAdv_DS4243.Text = "DS4243"
        Me.TabPageAdv_DS4243.ThemesEnabled = False
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_AssignShelfId)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_10)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_9)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_8)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_7)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_6)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_5)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_4)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_3)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_2)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_ShelfId_1)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf10)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID10)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_10)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_10)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_10)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_10)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet10)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf9)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID9)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_9)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_9)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_9)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_9)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet9)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf8)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID8)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_8)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_8)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_8)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_8)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet8)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf7)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID7)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_7)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_7)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_7)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_7)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet7)
        Me.GroupBox_DS4243.Controls.Add(Me.GroupBox_DS4243_CabinetType)
        Me.GroupBox_DS4243.Controls.Add(Me.GroupBox8)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_1)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_Status)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf1)
        Me.GroupBox_DS4243.Controls.Add(Me.Label4)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_2000ATA)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_1000ATA)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_600SAS)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_450SAS)
        Me.GroupBox_DS4243.Controls.Add(Me.Label16)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf6)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf5)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf4)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf3)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearShelf2)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_AddStack)
        Me.GroupBox_DS4243.Controls.Add(Me.Button_DS4243_ClearDiskTypes)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID6)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID5)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID4)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID3)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID2)
        Me.GroupBox_DS4243.Controls.Add(Me.Label_DS4243_ShelfID1)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_6)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_6)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_6)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_6)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_5)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_5)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_5)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_5)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_4)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_4)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_4)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_4)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_3)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_3)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_3)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_3)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_2)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Cabinet_2)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_2)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_2)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_Slot_1)
        Me.GroupBox_DS4243.Controls.Add(Me.NumericUpDown_DS4243_DiskCount_1)
        Me.GroupBox_DS4243.Controls.Add(Me.Label23)
        Me.GroupBox_DS4243.Controls.Add(Me.Label24)
        Me.GroupBox_DS4243.Controls.Add(Me.ComboBox_DS4243_DiskType_1)
        Me.GroupBox_DS4243.Controls.Add(Me.Label25)
        Me.GroupBox_DS4243.Controls.Add(Me.Label31)
        Me.GroupBox_DS4243.Controls.Add(Me.Label32)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet1)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet6)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet5)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet4)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet3)
        Me.GroupBox_DS4243.Controls.Add(Me.TextBox_DS4243_cabinet2)
        Me.GroupBox_DS4243.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox_DS4243.Name = "GroupBox_DS4243"
        Me.GroupBox_DS4243.Size = New System.Drawing.Size(724, 403)
        Me.GroupBox_DS4243.TabIndex = 52
        Me.GroupBox_DS4243.TabStop = False
        Me.GroupBox_DS4243.Text = "Disk Shelf Stack"
        Me.Button_DS4243_AssignShelfId.Location = New System.Drawing.Point(19, 288)
        Me.Button_DS4243_AssignShelfId.Name = "Button_DS4243_AssignShelfId"
        Me.Button_DS4243_AssignShelfId.Size = New System.Drawing.Size(119, 29)
        Me.Button_DS4243_AssignShelfId.TabIndex = 134
        Me.Button_DS4243_AssignShelfId.Text = "Assign ShelfId"
        Me.Button_DS4243_AssignShelfId.UseVisualStyleBackColor = True
        Me.NumericUpDown_DS4243_ShelfId_10.Location = New System.Drawing.Point(297, 301)
        Me.NumericUpDown_DS4243_ShelfId_10.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_10.Name = "NumericUpDown_DS4243_ShelfId_10"
        Me.NumericUpDown_DS4243_ShelfId_10.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_10.TabIndex = 133
        Me.NumericUpDown_DS4243_ShelfId_10.Value = New Decimal(New Integer() {19, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_9.Location = New System.Drawing.Point(297, 273)
        Me.NumericUpDown_DS4243_ShelfId_9.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_9.Name = "NumericUpDown_DS4243_ShelfId_9"
        Me.NumericUpDown_DS4243_ShelfId_9.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_9.TabIndex = 132
        Me.NumericUpDown_DS4243_ShelfId_9.Value = New Decimal(New Integer() {18, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_8.Location = New System.Drawing.Point(297, 244)
        Me.NumericUpDown_DS4243_ShelfId_8.Maximum = New Decimal(New Integer() {98, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_8.Name = "NumericUpDown_DS4243_ShelfId_8"
        Me.NumericUpDown_DS4243_ShelfId_8.Size = New System.Drawing.Size(49, 22)
        Me.NumericUpDown_DS4243_ShelfId_8.TabIndex = 131
        Me.NumericUpDown_DS4243_ShelfId_8.Value = New Decimal(New Integer() {17, 0, 0, 0})
        Me.NumericUpDown_DS4243_ShelfId_7.Location = New System.Drawing.Point(297, 214)
    End Sub

End Class
