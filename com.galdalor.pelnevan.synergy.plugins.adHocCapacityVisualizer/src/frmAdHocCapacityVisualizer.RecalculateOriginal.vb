Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.database

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

    ''' <summary>
    ''' Works out how many disks go to spares, parity and data for the chosen vendor and RAID type,
    ''' then turns those counts into marketing, right-sized, usable, system, snapshot and net usable
    ''' capacity in base-10 or base-2 units. The drive counts are read from the total, subtotal and
    ''' hot-spare gauges, and the results are written back into gauges. Most of the charts then read
    ''' their values back from those gauges, so every gauge must be set before the charts are
    ''' filled. Each capacity gauge's tooltip holds its formula with the numbers filled in, and
    ''' those tooltips are copied into StringToPrint to form the printable report. Unless
    ''' bDisableUpdateSpecs is set, the user's selections and the results are also rebuilt as the
    ''' portfolio tree in tvAdHocCapacityVisualizer.
    ''' </summary>
    Private Sub RecalculateOriginal()

        ' Read once and used twice: to pick which drive-count gauge supplies dTotal, and later to
        ' show or hide the mirror slice of the drive allocation chart.
        Dim bMirroringSelected As Boolean = IsMirroringSelected()

        ' Every later figure reads dTotal: parity, data disks, marketing, right-sized and the
        ' report's Total Disks line. When mirroring is selected, mirror drives therefore count
        ' toward none of them.
        Dim dTotal As Double
        If (bMirroringSelected = True) Then
            ' Get Total from the SubTotal in this case so as to exclude Mirror Drives
            dTotal = gcSubTotalDrives.NumericIndicators("Indicator1").Value
        Else
            dTotal = gcTotalDrives.NumericIndicators("Indicator1").Value
        End If

        ' Spares are taken off the total before any RAID grouping, so they never count toward
        ' parity groups or data disks.
        Dim dHotSpares As Double = gcTotalHotSpares.NumericIndicators("Indicator1").Value
        ' dParity ends up as a plain copy of iTotalDisksForParity. Both integers start at 0, so an
        ' unmatched vendor or RAID type text leaves parity at 0 and every non-spare disk counted
        ' as data.
        Dim dParity As Double
        Dim iDisksPerParityRAIDGroup As Integer
        Dim iTotalDisksForParity As Integer
        ' Changes for SYN-4259: ACV: Need to impliment the changes in the Synergy Change request requirement for it 
        Select Case cbVendor.Text
            Case "EMC"
                Select Case cbRAIDType.Text
                    Case EMC_RAID_0
                        iTotalDisksForParity = 0
                    ' Mirrored layouts give half of the non-spare disks to parity. With 48 total
                    ' and 2 spares, RoundUp receives 46 / 2 = 23, so 23 disks are parity and 23
                    ' are data.
                    Case EMC_RAID_1
                        iTotalDisksForParity = RoundUp((dTotal - dHotSpares) / 2)
                    Case EMC_RAID_10
                        iTotalDisksForParity = RoundUp((dTotal - dHotSpares) / 2)
                    Case EMC_RAID_3
                        ' iDisksPerParityRAIDGroup holds a group count here: the non-spare disks
                        ' divided by the drives per group, passed through RoundUp. For example, 46
                        ' / 8 = 5.75 is handed to RoundUp, and each group then contributes one
                        ' parity disk.
                        iDisksPerParityRAIDGroup = RoundUp((dTotal - dHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        iTotalDisksForParity = iDisksPerParityRAIDGroup
                    Case EMC_RAID_5
                        iDisksPerParityRAIDGroup = RoundUp((dTotal - dHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        iTotalDisksForParity = iDisksPerParityRAIDGroup
                    Case EMC_RAID_6
                        iDisksPerParityRAIDGroup = RoundUp((dTotal - dHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        ' Double-parity layouts give two disks per group. If RoundUp yields 6
                        ' groups, 12 disks go to parity.
                        iTotalDisksForParity = iDisksPerParityRAIDGroup * 2
                End Select
            Case "GaldaLor"
                Select Case cbRAIDType.Text
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR 'GaldaLor RAID-4
                        ' The GaldaLor layouts use the same group count as EMC. The mirror
                        ' variants share the formula with their plain forms, because the mirror
                        ' drives are already left out of dTotal.
                        iDisksPerParityRAIDGroup = RoundUp((dTotal - dHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        iTotalDisksForParity = iDisksPerParityRAIDGroup
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR 'GaldaLor RAID-DP or in other words RAID-6
                        iDisksPerParityRAIDGroup = RoundUp((dTotal - dHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        iTotalDisksForParity = iDisksPerParityRAIDGroup * 2
                End Select

                ' Check if its Galdalor Platform, is Clustered and we are using GaldaLor RAID-4 Mirror or GaldaLor RAID-DP Mirror 
                Dim selectedPlatform As BoundPlatformOSRow = getSelectedPlatform()

                ' ACV: On Nodal checking if this is Clustered Label 
                If selectedPlatform IsNot Nothing AndAlso selectedPlatform.PlatformModelRow.IsClustered.Equals("yes") And iDisksPerParityRAIDGroup = 1 Then
                    ' We need this in a way that any parity disk is mirrored somewhere else 
                    ' Accordingly we are doubling the Disks per Parity Raid Group
                    iDisksPerParityRAIDGroup = iDisksPerParityRAIDGroup * 2
                    ' This doubling is reached only for GaldaLor when a platform is selected, its
                    ' model's IsClustered text equals "yes", and the group count is exactly 1. It
                    ' is not limited to the mirror RAID types. A single RAID-4 group goes from 1
                    ' parity disk to 2, and a single RAID-DP group goes from 2 to 4. AndAlso stops
                    ' the platform row from being read when no platform is selected.
                    iTotalDisksForParity = iTotalDisksForParity * 2
                End If

        End Select

        ' Data disks are whatever is left after parity and spares. For example, 48 total - (12
        ' parity + 2 spares) = 34 data disks.
        dParity = iTotalDisksForParity
        Dim dDataDrives As Double = dTotal - (dParity + dHotSpares)

        ' The charts further down read the parity and data counts back from these gauges, not from
        ' the local variables.
        gcTotalParityDrives.NumericIndicators("Indicator1").Value = dParity

        gcTotalDataDrives.NumericIndicators("Indicator1").Value = dDataDrives

        'If you re-adjust the Drives per Shelf, the Quantity of Shelves will change.
        'But, if you reduce the RAID Groups below minimum, there could be an issue.
        Dim dRightSized As Double = 0
        ' RightSizedCapacity_KiB divided by 1024 * 1024 gives GiB per drive. With no drive
        ' selected it stays 0 and the whole capacity block is skipped. The capacity gauges are
        ' then set to 0 and their tooltips cleared, while the charts keep their previous values.
        If (getSelectedDrive() IsNot Nothing) Then
            dRightSized = CDbl(getSelectedDrive().DriveRow.RightSizedCapacity_KiB / (1024 * 1024))
        End If
        If dRightSized > 0 Then

            Dim sTipSpacer As String = vbNewLine & vbNewLine
            Dim dTiBGB As Double = TiB2TB
            Dim dGiBGB As Double = GiB2GB
            Dim dMiBMB As Double = MiB2MB
            Dim sTB As String
            Dim sTiB As String
            Dim sMiB As String
            ' This is an Integer despite its prefix. It is the divisor for the per-drive to
            ' aggregate step, and it is applied twice for the MiB reserve.
            Dim dComputationBase As Integer = 1024
            ' The amount reserved per data disk, in the sMiB unit that the System tooltip shows
            ' next to it.
            Dim dOSFSReserve As Double = 20.5
            ' In base 10 the per-drive right-sized figure and the reserve are scaled by the GiB2GB
            ' and MiB2MB factors, and the divisor becomes 1000. The unit strings change to GB, TB
            ' and MB to match.
            If rbBase10.Checked Then
                sTB = "GB"
                sTiB = "TB"
                sMiB = "MB"
                dRightSized *= dGiBGB
                dOSFSReserve *= dMiBMB
                dComputationBase = 1000
            Else
                ' In base 2 the values stay in GiB and MiB and the divisor stays 1024.
                sTB = "GiB"
                sTiB = "TiB"
                sMiB = "MiB"
            End If

            Dim dDriveCapacityGB As Double = 0
            If (getSelectedDrive() IsNot Nothing) Then
                dDriveCapacityGB = CDbl(getSelectedDrive().DriveRow.MarketingCapacity_GB)
            End If

            ' Marketing is always divided by 1000, whatever the base, so it is in decimal TB in
            ' both modes. For example, 48 drives at 600 GB each gives 28.8 TB.
            Dim dMarketing As Double = (dTotal * dDriveCapacityGB) / 1000
            ' Right-sized counts every disk, including spares and parity. For example, 48 * 500
            ' GiB / 1024 = 23.4375 TiB.
            Dim dRightSizedTiB As Double = (dTotal * dRightSized) / dComputationBase
            ' Usable counts data disks only. For example, 34 * 500 / 1024 = 16.6016 TiB.
            Dim dUsable As Double = (dDataDrives * dRightSized) / dComputationBase
            ' Dividing by the base twice takes the per-disk MiB (or MB) reserve up to TiB (or TB).
            ' For example, 34 * 20.5 / 1024 / 1024 = 0.000665 TiB.
            Dim dOSFSReserveTiB As Double = dDataDrives * dOSFSReserve / dComputationBase / dComputationBase
            ' Ten percent of what remains after the OS reserve. For example, (16.6016 - 0.000665)
            ' * 0.1 = 1.6601.
            Dim dFileSystemReserve As Double = (dUsable - dOSFSReserveTiB) * 0.1
            ' System is the sum of the two reserves, about 1.6608 TiB in the running example. It
            ' is subtracted from usable in both branches below.
            Dim dSystem As Double = dOSFSReserveTiB + dFileSystemReserve

            ' These tooltip strings do double duty. GetToolTip copies them into StringToPrint at
            ' the end, so changing their wording or formats changes the printed report too.
            Dim sMarketingToolTip As String = _
             String.Format("Marketing TB = Total Disks * Marketing Disk Drive Capacity GB / 1000" & sTipSpacer & "{0:#,##0.0} TB = {1} * {2:#,##0} / 1000", dMarketing, dTotal, dDriveCapacityGB)
            Dim sRightSizedToolTip As String = _
             String.Format("Right Sized {0} = Total Disks * Right Sized Disk Drive Capacity {1} / {2}" & sTipSpacer & "{3:#,##0.000} {0} = {4} * {5:#,##0.000} / {6}", _
                           sTiB, sTB, dComputationBase, dRightSizedTiB, dTotal, dRightSized, dComputationBase)
            Dim sUsableToolTip As String = _
             String.Format("Usable {0} = DATA Disks * Right Sized Drive Capacity {1} / {2}" & sTipSpacer & "{3:#,##0.000} {0} = {4} * {5:#,##0.000} / {6}", _
                           sTiB, sTB, dComputationBase, dUsable, dDataDrives, dRightSized, dComputationBase)
            ' The formula wording is fixed text. Only the unit labels, the reserve, the base, the
            ' System result, the data disk count and the right-sized figure are filled in.
            Dim sSystemToolTip As String = _
             String.Format("System {0} = DATA Disks * ( Right Sized Disk Capacity {1} - ( {2:0.00} {3} / {4} )) * 0.1 / {4}" & sTipSpacer & "{5:#,##0.000} {0} = {6} * ( {7:#,##0.000} - ( {2:0.00} / {4} )) * 0.1 / {4}", _
                           sTiB, sTB, dOSFSReserve, sMiB, dComputationBase, dSystem, dDataDrives, dRightSized)

            ' These four gauges are set before the vendor branches because both branches read them
            ' back when filling the charts.
            gcMarketing.NumericIndicators("Indicator1").Value = dMarketing
            ToolTip1.SetToolTip(gcMarketing, sMarketingToolTip)

            gcRightSized.NumericIndicators("Indicator1").Value = dRightSizedTiB
            ToolTip1.SetToolTip(gcRightSized, sRightSizedToolTip)

            gcUsable.NumericIndicators("Indicator1").Value = dUsable
            ToolTip1.SetToolTip(gcUsable, sUsableToolTip)

            gcOSFSReserve.NumericIndicators("Indicator1").Value = dSystem
            ToolTip1.SetToolTip(gcOSFSReserve, sSystemToolTip)

            ' Marketing stays in decimal TB in both modes. Its unit label turns red only in base
            ' 2, where it is the one figure not in binary units.
            If rbBase10.Checked Then
                lblUnitMarketingRaw.ForeColor = Color.Black
            Else
                lblUnitMarketingRaw.ForeColor = Color.Red
            End If

            ' Every aggregate label except Marketing follows the chosen base.
            lblUnitNetUsable.Text = sTiB
            lblUnitRightSized.Text = sTiB
            lblUnitSmartCopy.Text = sTiB
            lblUnitSystem.Text = sTiB
            lblUnitUsable.Text = sTiB

            Dim dOSFSReservePercentage As Double
            Dim dSnapshotReserve As Double
            Dim dSnapshotReservePercentage As Double

            'For EMC, Marketing is simply set to the Pool Size for the BCV Volumes
            If cbVendor.Text = "EMC" Then

                ' For EMC, the snapshot slice of the capacity allocation pie is hidden. The Empty
                ' flag set here on point 3 of the drive chart is decided again further down, by
                ' whether mirroring is selected.
                chartCapacityAllocations.Series("Default").Points(1).Empty = True
                chartDriveAllocations.Series("Default").Points(3).Empty = False
                ' The snapshot gauge is set equal to marketing, but it is not subtracted from net
                ' usable in this branch.
                gcSnapshot.NumericIndicators("Indicator1").Value = dMarketing
                ToolTip1.SetToolTip(gcSnapshot, _
                                    String.Format("(Smart) Copy TB = BCV = Marketing" & sTipSpacer & "{0:#,##0.000} TB = {0:#,##0.000} = {0:#,##0.000}", dMarketing))
                dOSFSReservePercentage = gcOSFSReserve.NumericIndicators("Indicator1").Value

                ' For EMC, net usable is usable minus system only. In the running example that is
                ' 16.6016 - 1.6608 = 14.9408.
                Dim dNetUsable As Double = dUsable - dSystem
                gcNetUsable.NumericIndicators("Indicator1").Value = dNetUsable
                ToolTip1.SetToolTip(gcNetUsable, _
                                  String.Format("Net Usable = Usable - System" & sTipSpacer & "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000}", _
                                                dNetUsable, sTiB, dUsable, dSystem))

                ' Both efficiencies are percentages rounded to two decimals. For example, 14.9408
                ' / 28.8 * 100 = 51.88 against marketing, and 14.9408 / 23.4375 * 100 = 63.75
                ' against right-sized.
                gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round((dNetUsable / dMarketing) * 100, 2)

                gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round((dNetUsable / dRightSizedTiB) * 100, 2)

                ' Each drive allocation point gets the same count as both its X and its Y value.
                ' Point 0 is spares, 1 is parity, 2 is data and 3 is mirror.
                chartDriveAllocations.Series("Default").Points(0).XValue = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(0).YValues(0) = gcTotalHotSpares.NumericIndicators("Indicator1").Value

                chartDriveAllocations.Series("Default").Points(1).XValue = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(1).YValues(0) = gcTotalParityDrives.NumericIndicators("Indicator1").Value

                chartDriveAllocations.Series("Default").Points(2).XValue = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(2).YValues(0) = gcTotalDataDrives.NumericIndicators("Indicator1").Value

                ' The mirror slice is shown only when mirroring is selected. Otherwise it is
                ' hidden, so the pie covers spares, parity and data only.
                If (bMirroringSelected = True) Then
                    chartDriveAllocations.Series("Default").Points(3).XValue = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series("Default").Points(3).YValues(0) = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series("Default").Points(3).Empty = False
                Else
                    chartDriveAllocations.Series("Default").Points(3).Empty = True
                End If

                ' The capacity bars are read back from the gauges just set and rounded to two
                ' decimals.
                chartCapacity.Series("Marketing").Points(0).YValues(0) = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Right Sized").Points(0).YValues(0) = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Usable").Points(0).YValues(0) = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacity System point ( OSFS Reserve )
                chartCapacity.Series("System").Points(0).YValues(0) = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacity (Smart) Copy point (Snapshot Reserve)
                chartCapacity.Series("(Smart) Copy").Points(0).YValues(0) = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Net Usable").Points(0).YValues(0) = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)

                ' The Y axis top is set to the rounded Marketing bar, so the other bars are drawn
                ' against it.
                CType(chartCapacity.ChartAreas("Default").AxisY, Dundas.Charting.WinControl.AxisScale).Maximum = chartCapacity.Series("Marketing").Points(0).YValues(0)

                'Need chartNetUsableEfficiencyMarketing 'USABLE' Point
                chartNetUsableEfficiencyMarketing.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                ' Point 1 of each efficiency pie is the usable share and point 0 is the remainder
                ' to 100. For example, 51.88 gives a second slice of 48.12.
                chartNetUsableEfficiencyMarketing.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyMarketing 'Wasted' Point
                chartNetUsableEfficiencyMarketing.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyRightSized 'USABLE' Point
                chartNetUsableEfficiencyRightSized.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyRightSized 'Wasted' Point
                chartNetUsableEfficiencyRightSized.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacityAllocations OSFS Point
                chartCapacityAllocations.Series("Default").Points(0).XValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                ' Y is copied from the already rounded X. Points 0, 1 and 2 of the capacity
                ' allocation pie are system, snapshot and net usable.
                chartCapacityAllocations.Series("Default").Points(0).YValues(0) = chartCapacityAllocations.Series("Default").Points(0).XValue

                'Need chartCapacityAllocations Snapshot Point (Need to enhance the chart series by 1 point)
                chartCapacityAllocations.Series("Default").Points(1).XValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series("Default").Points(1).YValues(0) = chartCapacityAllocations.Series("Default").Points(1).XValue

                'Need chartCapacityAllocations Net Usable Point (Need to enhance the chart series by 1 point)
                chartCapacityAllocations.Series("Default").Points(2).XValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series("Default").Points(2).YValues(0) = chartCapacityAllocations.Series("Default").Points(2).XValue


            Else

                ' Any vendor text other than EMC lands here. The snapshot reserve comes from the
                ' knob, and a knob at 0 or below gives no reserve. Math.Round rounds to the
                ' nearest whole percent, sending a midpoint to the even neighbour, so 12.5 becomes
                ' 12.
                If gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value > 0 Then
                    dSnapshotReservePercentage = Math.Round(gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value)
                    ' The percentage applies to usable minus system. For example, 20% of (16.6016
                    ' - 1.6608) = 2.9882.
                    dSnapshotReserve = (dUsable - dSystem) * (dSnapshotReservePercentage / 100)
                Else
                    dSnapshotReserve = 0
                End If

                ' The gauge receives the unrounded reserve. Rounding happens only when the charts
                ' and tree read it back.
                gcSnapshot.NumericIndicators("Indicator1").Value = dSnapshotReserve

                ToolTip1.SetToolTip(gcSnapshot, _
                                  String.Format("(Smart) Copy = Snapshot Reserve = (Usable - System) * (Snapshot Reserve % / 100)" & sTipSpacer & "{0:#,##0.000} {1} = {0:#,##0.000} = ({2:#,##0.000} - {3:#,##0.000}) * ({4:0.0} / 100)", _
                                                dSnapshotReserve, sTiB, dUsable, dSystem, dSnapshotReservePercentage))


                dOSFSReservePercentage = gcOSFSReserve.NumericIndicators("Indicator1").Value
                ' Here the snapshot reserve is subtracted as well. For example, 16.6016 - 1.6608 -
                ' 2.9882 = 11.9526.
                Dim dNetUsable As Double = dUsable - dSystem - dSnapshotReserve
                gcNetUsable.NumericIndicators("Indicator1").Value = dNetUsable

                ToolTip1.SetToolTip(gcNetUsable, _
                                  String.Format("Net Usable = Usable - System - (Smart) Copy" & sTipSpacer & "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000} - {4:#,##0.000}", _
                                                dNetUsable, sTiB, dUsable, dSystem, dSnapshotReserve))

                ' Computed the same way as in the EMC branch, but with the smaller net usable, so
                ' the efficiencies drop by the snapshot share.
                gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round((dNetUsable / dMarketing) * 100, 2)

                gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round((dNetUsable / dRightSizedTiB) * 100, 2)

                ' The drive allocation points are filled exactly as in the EMC branch.
                chartDriveAllocations.Series("Default").Points(0).XValue = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(0).YValues(0) = gcTotalHotSpares.NumericIndicators("Indicator1").Value

                chartDriveAllocations.Series("Default").Points(1).XValue = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(1).YValues(0) = gcTotalParityDrives.NumericIndicators("Indicator1").Value

                chartDriveAllocations.Series("Default").Points(2).XValue = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(2).YValues(0) = gcTotalDataDrives.NumericIndicators("Indicator1").Value

                If (bMirroringSelected = True) Then
                    chartDriveAllocations.Series("Default").Points(3).XValue = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series("Default").Points(3).YValues(0) = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series("Default").Points(3).Empty = False
                Else
                    chartDriveAllocations.Series("Default").Points(3).Empty = True
                End If

                chartCapacity.Series("Marketing").Points(0).YValues(0) = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Right Sized").Points(0).YValues(0) = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Usable").Points(0).YValues(0) = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacity System point ( OSFS Reserve )
                chartCapacity.Series("System").Points(0).YValues(0) = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacity (Smart) Copy point (Snapshot Reserve)
                chartCapacity.Series("(Smart) Copy").Points(0).YValues(0) = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)

                chartCapacity.Series("Net Usable").Points(0).YValues(0) = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)

                ' The axis top again follows the rounded Marketing bar.
                CType(chartCapacity.ChartAreas("Default").AxisY, Dundas.Charting.WinControl.AxisScale).Maximum = chartCapacity.Series("Marketing").Points(0).YValues(0)

                'Need chartNetUsableEfficiencyMarketing 'USABLE' Point
                chartNetUsableEfficiencyMarketing.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyMarketing 'Wasted' Point
                chartNetUsableEfficiencyMarketing.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyRightSized 'USABLE' Point
                chartNetUsableEfficiencyRightSized.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                'Need chartNetUsableEfficiencyRightSized 'Wasted' Point
                chartNetUsableEfficiencyRightSized.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                'Need chartCapacityAllocations OSFS Point
                chartCapacityAllocations.Series("Default").Points(0).XValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                ' Points 0, 1 and 2 are system, snapshot and net usable. Each Y copies its already
                ' rounded X.
                chartCapacityAllocations.Series("Default").Points(0).YValues(0) = chartCapacityAllocations.Series("Default").Points(0).XValue

                'Need chartCapacityAllocations Snapshot Point
                chartCapacityAllocations.Series("Default").Points(1).XValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series("Default").Points(1).YValues(0) = chartCapacityAllocations.Series("Default").Points(1).XValue

                'Need chartCapacityAllocations Net Usable Point
                chartCapacityAllocations.Series("Default").Points(2).XValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series("Default").Points(2).YValues(0) = chartCapacityAllocations.Series("Default").Points(2).XValue

            End If

        Else
            gcMarketing.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcMarketing, String.Empty)
            gcRightSized.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcRightSized, String.Empty)
            gcUsable.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcUsable, String.Empty)
            gcOSFSReserve.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcOSFSReserve, String.Empty)
            gcSnapshot.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcSnapshot, String.Empty)
            gcNetUsable.NumericIndicators("Indicator1").Value = 0
            ToolTip1.SetToolTip(gcNetUsable, String.Empty)
            gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = 0
            gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = 0
        End If

        ' These refreshes run even when no drive is selected, which redraws the zeroed
        ' values.
        gcMarketing.Refresh()
        gcRightSized.Refresh()
        gcUsable.Refresh()
        gcOSFSReserve.Refresh()
        gcSnapshot.Refresh()
        gcNetUsable.Refresh()

        chartDriveAllocations.Refresh()
        chartCapacity.Refresh()
        chartCapacityAllocations.Refresh()

        ' IIf returns Object, which is converted to text here. The label matches the rbBase10
        ' choice used for the units above.
        Dim sComputationBase As String = IIf(rbBase10.Checked, "Base 10", "Base 2")

        ' The report lists dRightSized after any base-10 scaling, always labelled GB, and reads
        ' the mirror count straight from its gauge. Its formula sections are the tooltip texts set
        ' above. With no drive selected they are empty.
        StringToPrint = "GaldaLor Synergy     Copyright © 2008-2010  Contoso Storage, Inc.  All rights reserved." & vbNewLine & vbNewLine & _
                        vbNewLine & _
                        "Ad Hoc Capacity Visualizer: Report" & vbNewLine & _
                        vbNewLine & _
                        "Computation Base: " & sComputationBase & vbNewLine & _
                        vbNewLine & _
                        "Vendor: " & cbVendor.Text & vbNewLine & _
                        "Platform: " & cbPlatform.Text & vbNewLine & _
                        "Disk Drive Type: " & cbDriveType.Text & vbNewLine & _
                        "Disk Drive Type - Right Size (GB): " & dRightSized & vbNewLine & _
                        "Quantity of Shelves: " & cbQtyShelves.Text & vbNewLine & _
                        "Disks per Shelf: " & cbNumberOfDisksPerShelf.Text & vbNewLine & _
                        "Internal Drive Type: " & cbInternalDriveType.Text & _
                        vbNewLine & _
                        "Spare Disks: " & dHotSpares & vbNewLine & _
                        "Parity Disks: " & dParity & vbNewLine & _
                        "Data Disks: " & dDataDrives & vbNewLine & _
                        "Mirror Disks: " & gcTotalMirrorDrives.NumericIndicators("Indicator1").Value & vbNewLine & _
                        "----------------------" & vbNewLine & _
                        "Total Disks: " & dTotal & vbNewLine & _
                        vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcMarketing) & vbNewLine & vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcRightSized) & vbNewLine & vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcUsable) & vbNewLine & vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcOSFSReserve) & vbNewLine & vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcSnapshot) & vbNewLine & vbNewLine & vbNewLine & _
                        ToolTip1.GetToolTip(gcNetUsable) & vbNewLine & vbNewLine & vbNewLine & _
                        "GaldaLor Synergy     Copyright © 2008-2010  Contoso Storage, Inc.  All rights reserved."

        ' When bDisableUpdateSpecs is set, the recalculation updates only the gauges, charts and
        ' report, and leaves the portfolio tree as it was.
        If bDisableUpdateSpecs = False Then

            Dim m_AHCVRoot As MyPortfolioDataRootNode = Nothing
            ' An existing root is reused only when the first tree node's Tag is exactly a
            ' MyPortfolioDataRootNode. The Is comparison on GetType does not match subclasses.
            If (tvAdHocCapacityVisualizer.Nodes IsNot Nothing) AndAlso (tvAdHocCapacityVisualizer.Nodes.Count > 0) AndAlso (tvAdHocCapacityVisualizer.Nodes(0).Tag.GetType Is GetType(MyPortfolioDataRootNode)) Then
                m_AHCVRoot = tvAdHocCapacityVisualizer.Nodes(0).Tag
                ' Both child lists are emptied before the createDataNode calls below fill them
                ' again from the current selections and results.
                CType(m_AHCVRoot.UserSelections, MyPortfolioNode).Children.Clear()
                CType(m_AHCVRoot.Results, MyPortfolioNode).Children.Clear()
                ' A reused root has its specifications updated with the plugin, the XML context
                ' and the plugin version string.
                m_AHCVRoot.Specifications.updateSpecs(DirectCast(myPlugin, ISynergyPlugin), modXmlSynergy.GetSynergyXmlContext(), myPlugin.getPluginVersion.ToString())
            End If
            ' A new root is made only when no reusable one was found. It is given the XML context
            ' as its database source.
            If m_AHCVRoot Is Nothing Then
                m_AHCVRoot = MyPortfolioNodeFactory.Instance.createDataRootNode(DirectCast(myPlugin, ISynergyPlugin))
                m_AHCVRoot.Specifications.DatabaseSource = modXmlSynergy.GetSynergyXmlContext()
            End If
            ' The root uses image 4 both when it is selected and when it is not.
            CType(m_AHCVRoot, MyPortfolioNode).ImageIndex = 4
            CType(m_AHCVRoot, MyPortfolioNode).SelectedImageIndex = CType(m_AHCVRoot, MyPortfolioNode).ImageIndex
            Dim dblValueTemp As Double = 0.0
            ' The base is stored as 1000 or 1024, not as the "Base 10" or "Base 2" text used in
            ' the report.
            Dim nComputationalBase As Int32 = IIf(Me.rbBase10.Checked, 1000, 1024)
            MyPortfolioNodeFactory.Instance.createDataNode(m_AHCVRoot.UserSelections, "nodeComputationalBase", 0, "Computational Base", CType(nComputationalBase, String), CType(nComputationalBase, String))
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeVendor", 0, "Vendor", Me.cbVendor.Text, Me.cbVendor.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodePlatform", 0, "Platform", Me.cbPlatform.Text, Me.cbPlatform.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeOS", 0, "Platform OS", Me.cbOperatingSystem.Text, Me.cbOperatingSystem.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeDriveType", 0, "Drive Type", Me.cbDriveType.Text, Me.cbDriveType.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeQtyShelves", 0, "Qty Shelves", Me.cbQtyShelves.Text, Me.cbQtyShelves.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeDisksPerShelf", 0, "Disks per Shelf", Me.cbNumberOfDisksPerShelf.Text, Me.cbNumberOfDisksPerShelf.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeInternalDriveType", 0, "Internal Drive Type", Me.cbInternalDriveType.Text, Me.cbInternalDriveType.Text)
            ' EMC records the BCV checkbox, while other vendors record the snapshot reserve
            ' percentage. Which of the two appears depends on the vendor text.
            If (Me.cbVendor.Text = "EMC") Then
                MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeEnableBCV", 0, "Enable SnapView Mirroring", CType(cbEnableBCV.Checked, String), CType(cbEnableBCV.Checked, String))
            Else
                dblValueTemp = CType(nUpDnPctSnapShotReserve.Value, Double)
                ' The calculation above reads the knob, but this node records
                ' nUpDnPctSnapShotReserve. It passes the N2 text and the plain conversion, so 20
                ' becomes "20.00" and "20".
                MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodePctSnapShotReserve", 0, "Percent Snapshot Reserve", String.Format("{0:N2}", dblValueTemp), CType(dblValueTemp, String))
            End If
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeRAIDType", 0, "RAID Type", Me.cbRAIDType.Text, Me.cbRAIDType.Text)
            dblValueTemp = CType(nUpDnHotSpares.Value, Double)
            ' Unlike the other nodes, the spares and group-size values are passed as Double rather
            ' than converted to String.
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeHotSpares", 0, "Hot Spares", dblValueTemp, dblValueTemp)
            dblValueTemp = CType(nUpDnDrivesPerRAIDGroup.Value, Double)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.UserSelections, MyPortfolioNode), "nodeDrivesPerRAIDGroup", 0, "Drives per RAID Group", dblValueTemp, dblValueTemp)


            ' The unit suffix follows the chosen base, matching the unit labels set on the gauges.
            Dim strCapacityMeasure As String = IIf(Me.rbBase10.Checked, "TB", "TiB")
            dblValueTemp = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
            ' Capacity results are stored rounded to two decimals. The disk counts that follow are
            ' stored unrounded.
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeOSFSReserve", 4, "OS FS Reserve (" + strCapacityMeasure + ")", CType(dblValueTemp, String), CType(dblValueTemp, String))

            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeDiskTotalHotSpares", 4, "Total Disk Hot Spares", CType(dHotSpares, String), CType(dHotSpares, String))
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeDiskTotalParity", 4, "Total Disk Parity", CType(dParity, String), CType(dParity, String))
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeDiskTotalData", 4, "Total Disk Data", CType(dDataDrives, String), CType(dDataDrives, String))
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeDiskTotal", 4, "Total Disk", CType(dTotal, String), CType(dTotal, String))

            dblValueTemp = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)
            ' Marketing is always labelled TB, because it is computed in decimal TB in both modes.
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeMarketing", 4, "Marketing (TB)", CType(dblValueTemp, String), CType(dblValueTemp, String))
            dblValueTemp = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeRightSized", 4, "Right Sized (" + strCapacityMeasure + ")", CType(dblValueTemp, String), CType(dblValueTemp, String))
            dblValueTemp = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeUsable", 4, "Usable (" + strCapacityMeasure + ")", CType(dblValueTemp, String), CType(dblValueTemp, String))
            dblValueTemp = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeSnapshot", 4, "(Smart) Copy (" + strCapacityMeasure + ")", CType(dblValueTemp, String), CType(dblValueTemp, String))
            dblValueTemp = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(CType(m_AHCVRoot.Results, MyPortfolioNode), "nodeNetUsable", 4, "Net Usable (" + strCapacityMeasure + ")", CType(dblValueTemp, String), CType(dblValueTemp, String))

            ' createTreeNode builds the visible TreeNode from the data root, which now holds the
            ' freshly built UserSelections and Results nodes.
            Dim m_RootNode As TreeNode = MyPortfolioNodeFactory.Instance.createTreeNode(m_AHCVRoot, Nothing, True, True)
            ' The tree is cleared and rebuilt between BeginUpdate and EndUpdate so it repaints
            ' once, not after each change.
            tvAdHocCapacityVisualizer.BeginUpdate()
            tvAdHocCapacityVisualizer.Nodes.Clear()
            tvAdHocCapacityVisualizer.Nodes.Add(m_RootNode)
            ' The new tree is fully expanded, with its root selected and scrolled into view.
            tvAdHocCapacityVisualizer.ExpandAll()
            tvAdHocCapacityVisualizer.SelectedNode = m_RootNode
            m_RootNode.EnsureVisible()
            tvAdHocCapacityVisualizer.EndUpdate()

        End If
    End Sub

End Class
