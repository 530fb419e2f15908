Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.database

Partial Public Class frmAdHocCapacityVisualizer
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

    '##SUMMARY Recalculate the raid configuration and display the results
    Private Sub recalculateRefactored()
        ' Everything below reads from the RecalculateClass instance returned here, and some of
        ' its fields are written back: hot spares are clamped, and the net usable, snapshot
        ' reserve and percent fields are filled in. The gauges, charts, tooltips, report and
        ' portfolio nodes therefore all describe one calculation pass.
        Dim biz As RecalculateClass = recalculateCoreInternalExternal()
        ' The gauges, tooltips and charts are only updated when the right-sized drive capacity
        ' is positive. When it is zero or negative, the refresh, report and portfolio steps
        ' after this block still run. The capacity gauges are then set to zero and their
        ' tooltips cleared, so the report and portfolio carry no values from an earlier pass.
        If biz.rightSizedDriveCapacity > 0 Then
            ' Two CR/LF pairs put a blank line between the formula and its worked numbers in
            ' every tooltip, and so also in the printed report, which is assembled from the
            ' same tooltip text.
            Const newLine As String = ControlChars.CrLf + ControlChars.CrLf
            Dim tbCapacityUnits As String
            Dim tbUnits As String
            Dim tb1MB As String
            Dim tbMarketingToolTip, tbRightSizedToolTip, tbUsableToolTip, tbReserveToolTip As String
            ' Only the unit labels change with the base here; the numbers themselves come
            ' already computed from the calculation object. Base 10 gives GB/TB/MB and base 2
            ' gives GiB/TiB/MiB.
            If Me.rbBase10.Checked = True Then
                tbCapacityUnits = "GB"
                tbUnits = "TB"
                tb1MB = "MB"
            Else
                tbCapacityUnits = "GiB"
                tbUnits = "TiB"
                tb1MB = "MiB"
            End If
            ' The gauges show the spare count as calculated, before the clamp below. If the
            ' up-down Maximum were 10 and the calculation gave 12, both gauges would show 12.
            gcTotalHotSpares.NumericIndicators("Indicator1").Value = biz.totalHotSpares

            gcLinearHotSpares.LinearGauges.Item("Default").Pointers.Item("Default").Value = biz.totalHotSpares
            ' Assigning a NumericUpDown a Value outside Minimum..Maximum throws
            ' ArgumentOutOfRangeException, so the count is clamped first. The clamp writes
            ' back into biz.totalHotSpares. The report, the portfolio results and the up-down
            ' therefore carry the clamped value (10 in the example above), while the gauges
            ' keep the unclamped one.
            If (biz.totalHotSpares > nUpDnHotSpares.Maximum) Then
                biz.totalHotSpares = nUpDnHotSpares.Maximum
            ElseIf (biz.totalHotSpares < nUpDnHotSpares.Minimum) Then
                biz.totalHotSpares = nUpDnHotSpares.Minimum
            End If
            ' Assigning Value raises the control's ValueChanged event whenever the number
            ' actually changes.
            nUpDnHotSpares.Value = CDec(biz.totalHotSpares)
            gcTotalParityDrives.NumericIndicators("Indicator1").Value = biz.totalParityDrives
            gcTotalDataDrives.NumericIndicators("Indicator1").Value = biz.totalDataDrives
            gcTotalDrives.NumericIndicators("Indicator1").Value = biz.totalDrives
            ' The marketing figure is always written as TB with a division by 1000, whatever
            ' base is selected. For example, 24 disks of 2000 GB render as "48.0 TB = 24 *
            ' 2,000 / 1000", with one decimal place.
            tbMarketingToolTip = "Marketing TB = Total Disks * Marketing Disk Drive Capacity GB / 1000" & newLine & String.Format("{0:#,##0.0} TB = {1} * {2:#,##0} / 1000", biz.tempMarketing, biz.totalDrives, biz.marketingDriveCapacity)
            ' Placeholder {0} (the capacity unit) appears on both lines, and {2} and {6} both
            ' print biz.thousand, so the divisor in the formula and in the worked numbers
            ' always match.
            tbRightSizedToolTip = String.Format("Right Sized {0} = Total Disks * Right Sized Disk Drive Capacity {1} / {2}" & newLine & "{3:#,##0.000} {0} = {4} * {5:#,##0.000} / {6}", tbUnits, tbCapacityUnits, biz.thousand, biz.tempRightSized, biz.totalDrives, biz.rightSizedDriveCapacity, biz.thousand)
            ' The arguments are out of placeholder order: {6} is the divisor, {7} the internal
            ' data disk count and {8} the internal right-sized capacity. {8} has no format
            ' string, so it prints with default number formatting, unlike the other
            ' capacities, which show three decimals.
            tbUsableToolTip = String.Format("Usable {0} = (DATA Disks * Right Sized Drive Capacity + Internal DATA Disks * Internal Drive Capacity) {1} / {2}" & newLine & "{3:#,##0.000} {0} = ({4} * {5:#,##0.000} + {7} * {8})/ {6}", tbUnits, tbCapacityUnits, biz.thousand, biz.tempUsable, biz.externalDataDrives, biz.rightSizedDriveCapacity, biz.thousand, biz.internalDataDrives, biz.internalRightSizedCapacity)
            ' The worked line multiplies by biz.totalDataDrives, not the external count used
            ' in the usable tooltip. {2} prints the per-disk reserve in MB with two decimals,
            ' and {4} (the divisor) appears three times.
            tbReserveToolTip = String.Format("System {0} = DATA Disks * ( Right Sized Disk Capacity {1} - ( {2:0.00} {3} / {4} )) * 0.1 / {4}" & newLine & "{5:#,##0.000} {0} = {6} * ( {7:#,##0.000} - ( {2:0.00} / {4} )) * 0.1 / {4}", tbUnits, tbCapacityUnits, biz.reserveMbPerDisk, tb1MB, biz.thousand, biz.tempOSFSReserve, biz.totalDataDrives, biz.rightSizedDriveCapacity)

            ' Each gauge is paired with its tooltip here. The tooltip text is more than a
            ' hint: the report below reads it back with GetToolTip, so changing these strings
            ' changes the printed report.
            gcMarketing.NumericIndicators("Indicator1").Value = biz.tempMarketing
            ToolTip1.SetToolTip(gcMarketing, tbMarketingToolTip)
            gcRightSized.NumericIndicators("Indicator1").Value = biz.tempRightSized
            ToolTip1.SetToolTip(gcRightSized, tbRightSizedToolTip)
            gcUsable.NumericIndicators("Indicator1").Value = biz.tempUsable
            ToolTip1.SetToolTip(gcUsable, tbUsableToolTip)
            gcOSFSReserve.NumericIndicators("Indicator1").Value = biz.tempOSFSReserve
            ToolTip1.SetToolTip(gcOSFSReserve, tbReserveToolTip)

            ' The marketing value stays in decimal TB in every base (see its tooltip). Its
            ' unit label is left as is but turns red in base 2, while the other unit labels
            ' switch to TiB below.
            If Me.rbBase10.Checked = True Then
                lblUnitMarketingRaw.ForeColor = System.Drawing.Color.Black
            Else
                lblUnitMarketingRaw.ForeColor = System.Drawing.Color.Red
            End If
            '##NOTE Is this necessary as this only gets labeled the first
            'time the form is loaded. I am not dealing with it
            'because some other refactoring may have solved it but I didn't test
            'it and I don't want to touch this code that I wrote to refactor it.
            lblUnitNetUsable.Text = tbUnits
            ' lblUnitMarketingRaw is not relabelled here; only the right-sized, copy, system,
            ' usable and net usable labels take the current unit.
            lblUnitRightSized.Text = tbUnits
            lblUnitSmartCopy.Text = tbUnits
            lblUnitSystem.Text = tbUnits
            lblUnitUsable.Text = tbUnits
            ' In the first vendor branch, the copy figure equals the full marketing capacity
            ' and is not subtracted from net usable. In the other branch, the copy figure is a
            ' percentage snapshot reserve taken out of net usable. Apart from that, the two
            ' branches fill the same gauges and chart points in the same order.
            If cbVendor.Text = "EMC" Then
                chartCapacityAllocations.Series.Item("Default").Points.Item(1).Empty = True
                chartDriveAllocations.Series.Item("Default").Points.Item(3).Empty = False
                gcSnapshot.NumericIndicators("Indicator1").Value = biz.tempMarketing
                ' {0} is used three times, so all three numbers in the worked line are the
                ' marketing value. The unit is fixed to TB here rather than taking the
                ' base-dependent unit.
                ToolTip1.SetToolTip(gcSnapshot, String.Format("(Smart) Copy TB = BCV = Marketing" & newLine & "{0:#,##0.000} TB = {0:#,##0.000} = {0:#,##0.000}", biz.tempMarketing))

                biz.OSFSReserveShown = gcOSFSReserve.NumericIndicators("Indicator1").Value
                ' Net usable is usable minus system only. For example, 30.000 usable minus
                ' 2.500 system gives 27.500.
                biz.tempNetUsable = biz.tempUsable - biz.tempOSFSReserve
                gcNetUsable.NumericIndicators("Indicator1").Value = biz.tempNetUsable
                ToolTip1.SetToolTip(gcNetUsable, String.Format("Net Usable = Usable - System" & newLine & "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000}", biz.tempNetUsable, tbUnits, biz.tempUsable, biz.tempOSFSReserve))
                ' A zero marketing capacity would make the division meaningless, so both
                ' efficiencies are set to 0 in that case. Otherwise, 27.5 net over 48
                ' marketing gives 57.29 and over 43.6 right-sized gives 63.07, both rounded to
                ' two decimals.
                If biz.tempMarketing <> 0 Then
                    gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round(biz.tempNetUsable / biz.tempMarketing * 100, 2)
                    gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round(biz.tempNetUsable / biz.tempRightSized * 100, 2)
                Else
                    gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = 0
                    gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = 0

                End If

                chartDriveAllocations.Series.Item("Default").Points.Item(0).XValue = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(0).YValues(0) = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(1).XValue = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(1).YValues(0) = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(2).XValue = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(2).YValues(0) = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                ' Point 3 holds mirror disks and is shown only when mirroring is on. Its count
                ' comes from gcTotalMirrorDrives, which this method never assigns, so it shows
                ' whatever value was last set on that gauge.
                If biz.bmirroring = True Then
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).XValue = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).YValues(0) = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).Empty = False
                Else
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).Empty = True
                End If

                ' Each capacity series has a single point rounded to two decimals. The Y axis
                ' maximum is pinned to the marketing value, so the other bars are drawn on the
                ' marketing scale. A value larger than marketing would run past the top of the
                ' axis.
                chartCapacity.Series.Item("Marketing").Points.Item(0).YValues(0) = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Right Sized").Points.Item(0).YValues(0) = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Usable").Points.Item(0).YValues(0) = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("System").Points.Item(0).YValues(0) = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("(Smart) Copy").Points.Item(0).YValues(0) = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Net Usable").Points.Item(0).YValues(0) = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.ChartAreas.Item("Default").AxisY.Maximum = chartCapacity.Series.Item("Marketing").Points.Item(0).YValues(0)

                ' Point 1 is the net usable efficiency and point 0 is the rest up to 100. For
                ' example, 57.29 gives a second point of 42.71.
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(1).YValues(0) = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(0).XValue = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(1).YValues(0) = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(0).XValue = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                ' Allocation points 0, 1 and 2 are system, copy and net usable. The Y value is
                ' copied from the already rounded X value so both stay identical.
                chartCapacityAllocations.Series.Item("Default").Points.Item(0).XValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(0).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(0).XValue
                chartCapacityAllocations.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(1).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(1).XValue

                chartCapacityAllocations.Series.Item("Default").Points.Item(2).XValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(2).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(2).XValue
            Else '##NOTE this is same thing except that there is the "Smart Copy" Concept. refactor?
                ' The snapshot percent comes from the knob, not from nUpDnPctSnapShotReserve.
                ' Math.Round with no digits uses banker's rounding, so 12.6 becomes 13 while
                ' 12.5 becomes 12. With 13%, usable 30 and system 2.5, the reserve is 27.5 *
                ' 0.13 = 3.575.
                If gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value > 0 Then
                    biz.SnapshotReservePct = Math.Round(gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value)
                    biz.tempSnapshotReserve = (biz.tempUsable - biz.tempOSFSReserve) * (biz.SnapshotReservePct / 100)
                Else
                    ' When the knob is at zero, biz.SnapshotReservePct is not assigned in this method.
                    ' The percent printed in the tooltip below is whatever that field already
                    ' held.
                    biz.tempSnapshotReserve = 0
                End If
                gcSnapshot.NumericIndicators("Indicator1").Value = biz.tempSnapshotReserve
                ' {0} is printed twice, once as copy and once as snapshot reserve, because
                ' here they are the same value.
                ToolTip1.SetToolTip(gcSnapshot, String.Format("(Smart) Copy = Snapshot Reserve = (Usable - System) * (Snapshot Reserve % / 100)" & newLine & "{0:#,##0.000} {1} = {0:#,##0.000} = ({2:#,##0.000} - {3:#,##0.000}) * ({4:0.0} / 100)", biz.tempSnapshotReserve, tbUnits, biz.tempUsable, biz.tempOSFSReserve, biz.SnapshotReservePct))

                biz.OSFSReserveShown = gcOSFSReserve.NumericIndicators("Indicator1").Value
                ' Continuing the example: 30 - 2.5 - 3.575 gives a net usable of 23.925.
                biz.tempNetUsable = biz.tempUsable - biz.tempOSFSReserve - biz.tempSnapshotReserve
                gcNetUsable.NumericIndicators("Indicator1").Value = biz.tempNetUsable
                ToolTip1.SetToolTip(gcNetUsable, String.Format("Net Usable = Usable - System - (Smart) Copy" & newLine & "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000} - {4:#,##0.000}", biz.tempNetUsable, tbUnits, biz.tempUsable, biz.tempOSFSReserve, biz.tempSnapshotReserve))
                ' This uses the same zero-marketing guard and two-decimal rounding as the
                ' first vendor branch.
                If biz.tempMarketing <> 0 Then
                    gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round(biz.tempNetUsable / biz.tempMarketing * 100, 2)
                    gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round(biz.tempNetUsable / biz.tempRightSized * 100, 2)
                Else
                    gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = 0
                    gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = 0
                End If

                ' From here to the end of the branch, the chart filling is the same as in the
                ' first vendor branch. The copy slice reflects the snapshot reserve instead of
                ' the marketing value.
                chartDriveAllocations.Series.Item("Default").Points.Item(0).XValue = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(0).YValues(0) = gcTotalHotSpares.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(1).XValue = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(1).YValues(0) = gcTotalParityDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(2).XValue = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series.Item("Default").Points.Item(2).YValues(0) = gcTotalDataDrives.NumericIndicators("Indicator1").Value
                If biz.bmirroring = True Then
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).XValue = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).YValues(0) = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).Empty = False
                Else
                    chartDriveAllocations.Series.Item("Default").Points.Item(3).Empty = True
                End If

                chartCapacity.Series.Item("Marketing").Points.Item(0).YValues(0) = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Right Sized").Points.Item(0).YValues(0) = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Usable").Points.Item(0).YValues(0) = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("System").Points.Item(0).YValues(0) = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("(Smart) Copy").Points.Item(0).YValues(0) = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.Series.Item("Net Usable").Points.Item(0).YValues(0) = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacity.ChartAreas.Item("Default").AxisY.Maximum = chartCapacity.Series.Item("Marketing").Points.Item(0).YValues(0)

                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(1).YValues(0) = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(0).XValue = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyMarketing.Series.Item("Default").Points.Item(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(1).YValues(0) = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(0).XValue = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
                chartNetUsableEfficiencyRightSized.Series.Item("Default").Points.Item(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

                chartCapacityAllocations.Series.Item("Default").Points.Item(0).XValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(0).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(0).XValue
                chartCapacityAllocations.Series.Item("Default").Points.Item(1).XValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(1).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(1).XValue

                chartCapacityAllocations.Series.Item("Default").Points.Item(2).XValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
                chartCapacityAllocations.Series.Item("Default").Points.Item(2).YValues(0) = chartCapacityAllocations.Series.Item("Default").Points.Item(2).XValue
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
        End If
        ' Refreshing runs whether or not the calculation guard passed, so the controls repaint
        ' with either the new values or the zeroed capacities.
        gcMarketing.Refresh()
        gcRightSized.Refresh()
        gcUsable.Refresh()
        gcOSFSReserve.Refresh()
        gcSnapshot.Refresh()
        gcNetUsable.Refresh()
        chartDriveAllocations.Refresh()
        chartCapacity.Refresh()
        chartCapacityAllocations.Refresh()

        'Output for report
        Dim computationBase As String = CStr(IIf(rbBase10.Checked, "Base 10", "Base 2"))
        ' The report lists the selections and disk counts, then the six tooltip texts in gauge
        ' order, each separated by blank lines. The spare count is the clamped value. The
        ' right-size line is labelled GB in both bases, and the mirror count is read from its
        ' gauge rather than from the calculation object.
        Me.StringToPrint = "GaldaLor Synergy     Copyright © 2008-2010  Northwind Storage, Inc.  All rights reserved." & vbCrLf & vbCrLf & vbCrLf &
        "Ad Hoc Capacity Visualizer: Report" & vbCrLf & vbCrLf &
        "Computation Base: " & computationBase & vbCrLf & vbCrLf &
        "Vendor: " & cbVendor.Text & vbCrLf &
        "Platform: " & cbPlatform.Text & vbCrLf &
        "Disk Drive Type: " & cbDriveType.Text & vbCrLf &
        "Disk Drive Type - Right Size (GB): " & biz.rightSizedDriveCapacity & vbCrLf &
        "Quantity of Shelves: " & cbQtyShelves.Text & vbCrLf &
        "Disks per Shelf: " & cbNumberOfDisksPerShelf.Text & vbCrLf &
        "Internal Disk Drive Type: " & cbInternalDriveType.Text & vbCrLf &
        "Spare Disks: " & biz.totalHotSpares & vbCrLf &
        "Parity Disks: " & biz.totalParityDrives & vbCrLf &
        "Data Disks: " & biz.totalDataDrives & vbCrLf &
        "Mirror Disks: " & gcTotalMirrorDrives.NumericIndicators.Item("Indicator1").Value & vbCrLf &
        "----------------------" & vbCrLf &
        "Total Disks: " & biz.totalDrives & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcMarketing) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcRightSized) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcUsable) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcOSFSReserve) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcSnapshot) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcNetUsable) & vbCrLf & vbCrLf & vbCrLf &
        "GaldaLor Synergy     Copyright © 2008-2010  Northwind Storage, Inc.  All rights reserved."

        'Save to portfolio.
        ' Save capacity to portfolio.
        If Not bDisableUpdateSpecs Then
            ' The root node stays Nothing unless the tree already holds a portfolio root; in
            ' that case it is reused below.
            Dim rootNode As MyPortfolioDataRootNode = Nothing
            ' Should use first node and check if it is a MyPortfolioRootNode
            ' The tag may not be valid if the new command working. 
            If (tvAdHocCapacityVisualizer.Nodes IsNot Nothing AndAlso _
                 tvAdHocCapacityVisualizer.Nodes.Count > 0 AndAlso _
                tvAdHocCapacityVisualizer.Nodes(0).Tag.GetType Is GetType(MyPortfolioDataRootNode)) Then
                ' The check is an exact type match on the first node's Tag. When it matches,
                ' both child collections are cleared, so the nodes created below replace the
                ' earlier ones instead of being added a second time. The specifications are
                ' then updated with the plugin, the XML context and the plugin version.
                rootNode = CType(tvAdHocCapacityVisualizer.Nodes(0).Tag, MyPortfolioDataRootNode)
                rootNode.UserSelections.Children.Clear()
                rootNode.Results.Children.Clear()
                ' Save the settings to the persistant storage layer.
                rootNode.Specifications.updateSpecs(CType(myPlugin, ISynergyPlugin), modXmlSynergy.GetSynergyXmlContext(), myPlugin.getPluginVersion.ToString)
            End If

            ' With no reusable root, the factory creates a new one and its specifications are
            ' pointed at the same XML context used above.
            If (rootNode Is Nothing) Then
                ' Previously didn't save results, create a node name and save.
                rootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(CType(myPlugin, ISynergyPlugin))
                rootNode.Specifications.DatabaseSource = modXmlSynergy.GetSynergyXmlContext()
            End If

            ' The selected image is kept the same as the normal image so the node looks
            ' identical when selected.
            rootNode.ImageIndex = 4 ' newly added nodes don't show the image index or selected index
            rootNode.SelectedImageIndex = rootNode.ImageIndex

            ' This one variable is reused for every numeric value below, and each time it is
            ' reassigned before it is used.
            Dim number As Double = 0
            ' The base is stored as the divisor value, 1000 or 1024, rather than as the "Base
            ' 10"/"Base 2" text used in the report.
            Dim computationalBase As Integer = CInt(IIf(rbBase10.Checked, 1000, 1024))

            ' Add UserSelection Specifications nodes
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeComputationalBase", 0, "Computational Base", CStr(computationalBase), CStr(computationalBase))
            ' Each selection node gets a key, a label, a display text and a value. For combo
            ' boxes the display and value are the same text.
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeVendor", 0, "Vendor", cbVendor.Text, cbVendor.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodePlatform", 0, "Platform", cbPlatform.Text, cbPlatform.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeOS", 0, "Platform OS", cbOperatingSystem.Text, cbOperatingSystem.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeDriveType", 0, "Drive Type", cbDriveType.Text, cbDriveType.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeQtyShelves", 0, "Qty Shelves", cbQtyShelves.Text, cbQtyShelves.Text)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeDisksPerShelf", 0, "Disks per Shelf", cbNumberOfDisksPerShelf.Text, cbNumberOfDisksPerShelf.Text)
            ' If the internal drive combo has no items, "None" is stored instead of its empty
            ' text.
            Dim driveType As String = CStr(IIf(cbInternalDriveType.Items.Count <> 0, cbInternalDriveType.Text, "None"))
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeInternalDriveType", 0, "Internal Drive Type", driveType, driveType)
            ' The two vendor branches store different settings: the first stores the checkbox
            ' state as "True"/"False", the other stores the snapshot percent. The percent
            ' comes from nUpDnPctSnapShotReserve, with two decimals for display and the
            ' unformatted number as the value.
            If (cbVendor.Text = "EMC") Then
                MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeEnableBCV", 0, "Enable SnapView Mirroring", CStr(cbEnableBCV.Checked), CStr(cbEnableBCV.Checked))
            Else
                number = CDbl(nUpDnPctSnapShotReserve.Value)
                MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodePctSnapShotReserve", 0, "Percent Snapshot Reserve", String.Format("{0:N2}", number), CStr(number))
            End If
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeRAIDType", 0, "RAID Type", cbRAIDType.Text, cbRAIDType.Text)
            number = CDbl(nUpDnHotSpares.Value)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeHotSpares", 0, "Hot Spares", CStr(number), CStr(number))
            number = CDbl(nUpDnDrivesPerRAIDGroup.Value)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.UserSelections, "nodeDrivesPerRAIDGroup", 0, "Drives per RAID Group", CStr(number), CStr(number))
            ' Add results specification nodes
            Dim capUnits As String = CStr(IIf(rbBase10.Checked, "TB", "TiB"))
            ' Capacities are read back from the gauges and rounded to two decimals. Disk
            ' counts come straight from the calculation object. The units in the labels follow
            ' the base, except for Marketing.
            number = Math.Round(gcOSFSReserve.NumericIndicators.Item("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeOSFSReserve", 4, "OS FS Reserve (" & capUnits & ")", CStr(number), CStr(number))
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeDiskTotalHotSpares", 4, "Total Disk Hot Spares", CStr(biz.totalHotSpares), CStr(biz.totalHotSpares))
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeDiskTotalParity", 4, "Total Disk Parity", CStr(biz.totalParityDrives), CStr(biz.totalParityDrives))
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeDiskTotalData", 4, "Total Disk Data", CStr(biz.totalDataDrives), CStr(biz.totalDataDrives))
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeDiskTotal", 4, "Total Disk", CStr(biz.totalDrives), CStr(biz.totalDrives))
            number = Math.Round(gcMarketing.NumericIndicators.Item("Indicator1").Value, 2)
            ' Marketing is labelled TB in both bases, matching its tooltip.
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeMarketing", 4, "Marketing (TB)", CStr(number), CStr(number))
            number = Math.Round(gcRightSized.NumericIndicators.Item("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeRightSized", 4, "Right Sized (" & capUnits & ")", CStr(number), CStr(number))
            number = Math.Round(gcUsable.NumericIndicators.Item("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeUsable", 4, "Usable (" & capUnits & ")", CStr(number), CStr(number))
            number = Math.Round(gcSnapshot.NumericIndicators.Item("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeSnapshot", 4, "(Smart) Copy (" & capUnits & ")", CStr(number), CStr(number))
            number = Math.Round(gcNetUsable.NumericIndicators.Item("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(rootNode.Results, "nodeNetUsable", 4, "Net Usable (" & capUnits & ")", CStr(number), CStr(number))
            ' Create the tree node for this node.
            Dim treeNode As TreeNode = MyPortfolioNodeFactory.Instance.createTreeNode(CType(rootNode, MyPortfolioNode), Nothing, True, True)
            ' BeginUpdate and EndUpdate hold off redrawing while the tree is rebuilt. The tree
            ' always ends up holding exactly one root, which is expanded, selected and
            ' scrolled into view.
            tvAdHocCapacityVisualizer.BeginUpdate()
            tvAdHocCapacityVisualizer.Nodes.Clear()
            tvAdHocCapacityVisualizer.Nodes.Add(treeNode)
            tvAdHocCapacityVisualizer.ExpandAll()
            tvAdHocCapacityVisualizer.SelectedNode = treeNode
            treeNode.EnsureVisible()
            tvAdHocCapacityVisualizer.EndUpdate()
        End If
    End Sub
End Class
