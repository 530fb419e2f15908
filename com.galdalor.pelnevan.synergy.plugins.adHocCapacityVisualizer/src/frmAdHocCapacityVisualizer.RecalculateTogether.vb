#Region "Option/Import statements"
Option Explicit On
Option Infer Off

Imports System.Math
Imports System.Windows.Forms

Imports Dundas.Charting.WinControl

Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.database
Imports com.galdalor.pelnevan.synergy.pluginAPI

Imports com.galdalor.pelnevan.synergy.common.modCommon
Imports com.galdalor.pelnevan.synergy.common.modControls

#End Region

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

#Region "Methods"
    ''' <summary>
    ''' Recomputes the whole sizing from the current form inputs in one pass. Drive totals come from
    ''' the drive gauges and parity is derived per vendor and RAID type. Data drives are what
    ''' remains after parity and spares, and these counts feed the capacity chain: marketing,
    ''' right-sized, usable, system, snapshot and net usable. Every result goes to a gauge first,
    ''' and the charts, printable report and results tree later read the values back from those
    ''' gauges and tooltips, so the gauge writes must come first. The capacity block runs only when
    ''' a selected drive has a positive right size; otherwise the later steps reuse whatever the
    ''' gauges held before.
    ''' </summary>
    Private Sub RecalculateTogether()
        ' Read once, so the choice of drive total below and the mirror point of the drive chart
        ' further down rely on the same answer.
        Dim blnIsMirroringSelected As Boolean = IsMirroringSelected()

        '
        Dim dblTotalDrives As Double
        Dim dblSystemReserve As Double
        '
        If (blnIsMirroringSelected) Then
            ' With mirroring on, the subtotal gauge is used instead of the grand total. Parity,
            ' data and all capacity figures are then sized on that subtotal, and the mirror count
            ' is charted separately later.
            dblTotalDrives = gcSubTotalDrives.NumericIndicators("Indicator1").Value
        Else
            dblTotalDrives = gcTotalDrives.NumericIndicators("Indicator1").Value
        End If
        '
        Dim dblTotalHotSpares As Double = gcTotalHotSpares.NumericIndicators("Indicator1").Value

        '
        Dim dblTotalParityDrives As Double
        ' Holds the group count from the ceiling division and starts at zero. RAID types that
        ' never do the division leave it at zero, and that keeps the clustered doubling below from
        ' applying to them.
        Dim intParityDrivesSubRAIDGroup As Integer
        ' Stays zero unless the second vendor branch finds a positive knob value; the snapshot
        ' tooltip prints it either way.
        Dim SnapshotReservePctFromKnob As Double
        Dim dblTotalDataDrives As Double
        ' Starts at zero, so a vendor text matched by neither case gives no parity drives, and
        ' every non-spare drive counts as data.
        Dim intTotalParityDrives As Integer

        ' Sizing for clariion
        ' The Snap reserve should come as an input.

        Select Case cbVendor.Text

            Case "EMC"
                ' RAID type text is matched against the constants; a type not listed here falls
                ' through with zero parity.
                Select Case cbRAIDType.Text

                    Case EMC_RAID_0
                        ' ii. (b) If the raid type is “EMC RAID-0”, there is no parity disks in the system. In this case, Parity = 0.
                        intTotalParityDrives = 0

                    ' Example: 24 drives and 2 spares give (24 - 2) / 2 = 11 parity drives,
                    ' leaving 24 - 11 - 2 = 11 data drives.
                    Case EMC_RAID_1
                        ' iii. (c) if the raid type is “EMC RAID-1”, there is a parity disk for each data disk in the system.
                        intTotalParityDrives = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / 2))

                    Case EMC_RAID_10
                        ' ix. (e) if the Performance Characteristics group is configured for “EMC RAID-10”,
                        '     then the parity quantity is the same as that for “EMC RAID-1” in disk array.
                        '     In this case, Parity = CEILING( (Spindles – HotSpares) / 2 ) .
                        intTotalParityDrives = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / 2))

                    ' Example: 24 drives, 2 spares and 8 drives per group give 22 / 8 = 2.75,
                    ' rounded up by RoundUp to 3 groups. That means 3 parity drives and 24 - 3 - 2
                    ' = 19 data drives.
                    Case EMC_RAID_3
                        ' v. (d) if the raid type is “EMC RAID-3”, there is a parity disk for each n disks in the system.
                        intParityDrivesSubRAIDGroup = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / CDbl(nUpDnDrivesPerRAIDGroup.Value)))


                        intTotalParityDrives = intParityDrivesSubRAIDGroup

                    Case EMC_RAID_5
                        ' vii. (f) if the Performance Characteristics group is configured for “EMC RAID-5”,
                        '      there is a parity disk for each n disks in the system.
                        intParityDrivesSubRAIDGroup = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / CDbl(nUpDnDrivesPerRAIDGroup.Value)))

                        intTotalParityDrives = intParityDrivesSubRAIDGroup

                    ' Same group count as RAID-5, then doubled. With 24 drives, 2 spares and 8 per
                    ' group, 3 groups become 6 parity drives and 16 data drives.
                    Case EMC_RAID_6
                        ' viii. (g) if the Performance Characteristics group is configured for “EMC RAID-6”,
                        '      there is a parity disk for each n disks in the system. In this case, Parity = Ceiling((Spindles – HotSpares) / NumberOfDrivesPerRAIDGroup ) * 2.
                        intParityDrivesSubRAIDGroup = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / CDbl(nUpDnDrivesPerRAIDGroup.Value)))


                        intTotalParityDrives = intParityDrivesSubRAIDGroup * 2

                End Select

            Case "GaldaLor"
                Select Case cbRAIDType.Text

                    ' The mirrored choice shares this formula; mirroring only changes which drive
                    ' total was read at the top.
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                        ' iii. (c) if the Performance Characteristics group is configured for “GaldaLor RAID-4”,
                        '      there is a parity disk for each n disks in the system. In this case, Parity = Ceiling((Spindles – HotSpares) / NumberOfDrivesPerRAIDGroup ).
                        intParityDrivesSubRAIDGroup = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / CDbl(nUpDnDrivesPerRAIDGroup.Value)))

                        intTotalParityDrives = intParityDrivesSubRAIDGroup

                    ' Example: 46 drives, 2 spares and 16 per group give 44 / 16 = 2.75, rounded
                    ' up to 3 groups. That doubles to 6 parity drives and leaves 46 - 6 - 2 = 38
                    ' data drives.
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                        ' iv. (d) if the Performance Characteristics group is configured for “GaldaLor RAID-DP”,
                        '     there are two parity disks for each n disks in the system.
                        '     In this case, Parity = Ceiling((Spindles – HotSpares) / NumberOfDrivesPerRAIDGroup ) * 2

                        intParityDrivesSubRAIDGroup = CInt(RoundUp((dblTotalDrives - dblTotalHotSpares) / CDbl(nUpDnDrivesPerRAIDGroup.Value)))

                        intTotalParityDrives = intParityDrivesSubRAIDGroup * 2

                End Select ' cbRAIDType.Text

                ' GaldaLor Clusters have 2 array heads.  In the case of a cluster with only a single RAID group,
                ' we need to multiply the parity drives by 2
                Dim selectedPlatform As BoundPlatformOSRow
                ' Applied after the RAID switch and only in this vendor branch. When the platform
                ' is clustered and the division gave exactly one group, parity doubles. Example:
                ' 14 drives, 1 spare, 16 per group and RAID-DP give 1 group and 2 parity drives;
                ' clustered, that becomes 4 parity and 14 - 4 - 1 = 9 data drives. With no
                ' platform selected the check is skipped, and the string comparison counts only
                ' the exact value "yes".
                selectedPlatform = getSelectedPlatform()
                If Not selectedPlatform Is Nothing Then
                    If selectedPlatform.PlatformModelRow.IsClustered.Equals("yes") And intParityDrivesSubRAIDGroup = 1 Then
                        intParityDrivesSubRAIDGroup = intParityDrivesSubRAIDGroup * 2
                        intTotalParityDrives = intTotalParityDrives * 2
                    End If
                End If


        End Select

        ' The integer parity count is widened here so the data-drive subtraction and the gauges
        ' work in Double. Spares, parity and data always add back up to the drive total read
        ' above.
        dblTotalParityDrives = intTotalParityDrives
        '
        dblTotalDataDrives = dblTotalDrives - (dblTotalParityDrives + dblTotalHotSpares)


#Region "Drive Allocations - Visualizer Calcs"

        ' 
        gcTotalParityDrives.NumericIndicators("Indicator1").Value = dblTotalParityDrives
        ' These two gauges are what the drive-allocation chart reads later, so they must be set
        ' before the chart block.
        gcTotalDataDrives.NumericIndicators("Indicator1").Value = dblTotalDataDrives

#End Region ' ' Drive Allocations - Visualizer Calcs

        ' Right size is stored in KiB, and dividing by 1048576 (1024 × 1024) gives GiB. For
        ' example, 587,202,560 KiB becomes 560 GiB.
        Dim dblSelectedDriveRightSize_GB As Double = 0.0
        If Not getSelectedDrive() Is Nothing Then
            dblSelectedDriveRightSize_GB = CDbl(getSelectedDrive().DriveRow.RightSizedCapacity_KiB / 1048576)
        End If
        ' Zero here, from no selected drive or a zero right size, skips every capacity
        ' calculation, tooltip and chart update. The refreshes, report and tree below still run,
        ' using the gauge values left from the previous pass.
        If dblSelectedDriveRightSize_GB > 0 Then

            ' i.	Marketing TB = Total Disks * Marketing Disk Drive Capacity GB / 1000 

            ' ii.	Usable Capacity TB (TiB) = Data Disks * Right Sized Disk Drive Capacity GB (GiB) / 1000 (1024).

            ' iii.	System TB (TiB) = OS Required + (Usable - OS Required) * 0.1

            ' Display the unit symbol within each icon.
            '
            Dim strTooltipExplanationTextCR As String = vbCrLf & vbCrLf
            '
            Dim dblTiB2TBFactor As Double = TiB2TB
            ' Conversion factors used only in base-10 mode below. Base-2 mode keeps the GiB values
            ' as they are and divides by 1024.
            Dim dblGiB2GBFactor As Double = GiB2GB
            '
            Dim dblMiB2MBFactor As Double = MiB2MB
            Dim strUnit3Symbol As String
            Dim strUnit2Symbol As String
            Dim strUnit1Symbol As String
            '
            Dim intComputationalBase As Integer = 1024
            ' A per-data-drive OS allowance. The system calculation multiplies it by the data
            ' drives and divides by the base twice to bring it to the terabyte scale.
            Dim dblOSRequiredDiskSpaceTentaviveGB As Double = 20.5
            '
            Dim dblInternalDriveSizeGB As Double = 0.0
            ' Stays zero with no internal disk. That removes the internal term from every capacity
            ' formula and makes every drive count as non-internal.
            Dim intInternalDriveSlotCount As Integer = 0
            Dim dblInternalDriveRightSizeGB As Double = 0.0
            '

            Dim dblTotalDisks As Object
            dblTotalDisks = dblTotalDataDrives + dblTotalHotSpares

            ' if there is an internal drive ...
            Dim myInternalDiskDriveObject As BoundShelfDriveRow = getSelectedInternalDisk()
            ' The internal disk's sizes come from its drive row and its slot count from its shelf
            ' row. Its right size uses the same KiB-to-GiB division as the selected drive.
            If Not myInternalDiskDriveObject Is Nothing Then
                ' get the attributes for each existing internal drive
                '
                ' internal drive size
                dblInternalDriveSizeGB = CDbl(myInternalDiskDriveObject.DriveRow.MarketingCapacity_GB)
                dblInternalDriveRightSizeGB = CDbl(myInternalDiskDriveObject.DriveRow.RightSizedCapacity_KiB / 1048576)
                ' get quantity of existing internal drives at their full internal drive slot sizes
                intInternalDriveSlotCount = myInternalDiskDriveObject.ShelfRow.DriveSlotCount
                ' When the internal drive is larger than the selected drive, the spare count is
                ' taken out of the internal slot count. That shrinks the internal term in the
                ' marketing, right-sized and usable sums; for example, 12 slots and 2 spares leave
                ' 10 internal slots.
                If dblInternalDriveRightSizeGB > dblSelectedDriveRightSize_GB Then
                    ' compensate by subtracting the hot spares from the internal drive slots
                    intInternalDriveSlotCount = CInt(intInternalDriveSlotCount - dblTotalHotSpares)
                Else
                    ' compensate by subtracting # of hot spares ONLY from the total disks
                    dblTotalDisks = dblTotalDisks - dblTotalHotSpares
                End If
            Else
                ' compensate by subtracting # of hot spares ONLY from the total disks
                dblTotalDisks = dblTotalDisks - dblTotalHotSpares
            End If
            '
            If rbBase10.Checked Then
                ' Base-10 mode converts both right sizes and the OS allowance to decimal units and
                ' switches the divisor to 1000. This has to happen before the formulas below,
                ' which use whatever units are left at this point.
                strUnit1Symbol = "GB"
                strUnit2Symbol = "TB"
                strUnit3Symbol = "MB"
                dblSelectedDriveRightSize_GB *= dblGiB2GBFactor
                dblInternalDriveRightSizeGB *= dblGiB2GBFactor
                dblOSRequiredDiskSpaceTentaviveGB *= dblMiB2MBFactor
                intComputationalBase = 1000
            Else
                ' Base-2 mode leaves every value in binary units, with the divisor still at 1024.
                strUnit1Symbol = "GiB"
                strUnit2Symbol = "TiB"
                strUnit3Symbol = "MiB"
            End If

            ' Marketing size is read as stored and is never converted in either mode.
            Dim dblSelectedDriveMarketingSize_GB As Double = 0.0
            If Not getSelectedDrive() Is Nothing Then
                dblSelectedDriveMarketingSize_GB = CDbl(getSelectedDrive().DriveRow.MarketingCapacity_GB)
            End If


#Region "Capacity Visualizer Calculations"
            '
            Dim dblMarketingTB As Double
            Dim dblRightSizedTB As Double
            Dim dblUsableTB As Double
            Dim dblOSRequiredTB As Double
            Dim dblSystemReserveTB As Double
            Dim dblNetUsableTB As Double
            ' Worked example for the formulas below: 24 drives, 2 spares, RAID-5 with 8 per group
            ' (3 parity, 19 data), 600 GB marketing, 560 GiB right size, base 2 and no internal
            ' disk. That gives marketing 24 × 600 / 1000 = 14.4, right-sized 24 × 560 / 1024 =
            ' 13.125 and usable 19 × 560 / 1024 ≈ 10.391.
            Dim dblSnapshotReserveTB As Double

            ' disks outside the internal drive slots
            Dim dblNonInternalDisks As Object = dblTotalDrives - intInternalDriveSlotCount

            ' i. “Marketing TB = Total Disks * Marketing Disk Drive Capacity GB / 1000
            dblMarketingTB = (dblNonInternalDisks * dblSelectedDriveMarketingSize_GB + dblInternalDriveSizeGB * intInternalDriveSlotCount) / 1000
            ' ii. Right Sized TB (TiB) = Total Disks * Right Sized Disk Drive Capacity GB (GiB) / 1000 (1024).
            dblRightSizedTB = (dblNonInternalDisks * dblSelectedDriveRightSize_GB + dblInternalDriveRightSizeGB * intInternalDriveSlotCount) / intComputationalBase


            ' iii.  Usable TB (TiB) = DATA disks * Right Sized Disk Drive Capacity GB (GiB) / 1000 (1024).
            dblUsableTB = ((dblTotalDataDrives - intInternalDriveSlotCount) * dblSelectedDriveRightSize_GB + dblInternalDriveRightSizeGB * intInternalDriveSlotCount) / intComputationalBase
            ' iv. System TB (TiB) = OS Required + (Usable - OS Required) * 0.1

            dblOSRequiredTB = dblTotalDataDrives * dblOSRequiredDiskSpaceTentaviveGB / intComputationalBase / intComputationalBase
            ' System reserve is 10% of usable after the OS allowance. In the example, the OS share
            ' is 19 × 20.5 / 1024 / 1024 ≈ 0.00037, so the reserve is (10.391 - 0.00037) × 0.1 ≈
            ' 1.039.
            dblSystemReserveTB = (dblUsableTB - dblOSRequiredTB) * 0.1


            ' OS allowance plus reserve is the single System figure that is shown, charted and
            ' subtracted from usable; about 1.039 in the example.
            Dim dblSystemOverHeadAndOSFS As Double = dblOSRequiredTB + dblSystemReserveTB

            ' Each tooltip holds a formula and its filled-in numbers. The same text is copied
            ' later into the printable report, so any wording change here also appears there.
            Dim strTooltipMarketing As String = String.Format("Marketing TB = Total Disks * Marketing Disk Drive Capacity GB / 1000" & strTooltipExplanationTextCR & _
                                            "{0:#,##0.0} TB = {1} * {2:#,##0} / 1000", _
                                            dblMarketingTB, _
                                            dblTotalDrives, _
                                            dblSelectedDriveMarketingSize_GB)
            Dim strTooltipRightSized As String = String.Format("Right Sized {0} = Total Disks * Right Sized Disk Drive Capacity {1} / {2}" & strTooltipExplanationTextCR & _
                                            "{3:#,##0.000} {0} = {4} * {5:#,##0.000} / {6}", _
                                            strUnit2Symbol, _
                                            strUnit1Symbol, _
                                            intComputationalBase, _
                                            dblRightSizedTB, _
                                            dblTotalDrives, _
                                            dblSelectedDriveRightSize_GB, _
                                            intComputationalBase)
            Dim strTooltipUsable As String = String.Format("Usable {0} = DATA Disks * Right Sized Drive Capacity {1} / {2}" & strTooltipExplanationTextCR & _
                                            "{3:#,##0.000} {0} = {4} * {5:#,##0.000} / {6}", _
                                            strUnit2Symbol, _
                                            strUnit1Symbol, _
                                            intComputationalBase, _
                                            dblUsableTB, _
                                            dblTotalDataDrives, _
                                            dblSelectedDriveRightSize_GB, _
                                            intComputationalBase)
            Dim strTooltipSystem As String = String.Format("System {0} = DATA Disks * ( Right Sized Disk Capacity {1} - ( {2:0.00} {3} / {4} )) * 0.1 / {4}" & strTooltipExplanationTextCR & _
                                            "{5:#,##0.000} {0} = {6} * ( {7:#,##0.000} - ( {2:0.00} / {4} )) * 0.1 / {4}", _
                                            strUnit2Symbol, _
                                            strUnit1Symbol, _
                                            dblOSRequiredDiskSpaceTentaviveGB, _
                                            strUnit3Symbol, _
                                            intComputationalBase, _
                                            dblSystemOverHeadAndOSFS, _
                                            dblTotalDataDrives, _
                                            dblSelectedDriveRightSize_GB)

            ' The gauges are the hand-off point: the charts and the results tree below read these
            ' indicator values back rather than the locals.
            gcMarketing.NumericIndicators("Indicator1").Value = dblMarketingTB
            ToolTip1.SetToolTip(gcMarketing, strTooltipMarketing)
            gcRightSized.NumericIndicators("Indicator1").Value = dblRightSizedTB
            ToolTip1.SetToolTip(gcRightSized, strTooltipRightSized)
            gcUsable.NumericIndicators("Indicator1").Value = dblUsableTB
            ToolTip1.SetToolTip(gcUsable, strTooltipUsable)
            gcOSFSReserve.NumericIndicators("Indicator1").Value = dblSystemOverHeadAndOSFS
            ToolTip1.SetToolTip(gcOSFSReserve, strTooltipSystem)

            ' Marketing always uses the 1000 divisor, so its unit label turns red only in base-2
            ' mode, when the other figures are in binary units.
            If rbBase10.Checked Then
                lblUnitMarketingRaw.ForeColor = Color.Black
            Else
                lblUnitMarketingRaw.ForeColor = Color.Red
            End If
            ' Only these unit labels follow the chosen base; the marketing label keeps its own
            ' text.
            lblUnitNetUsable.Text = strUnit2Symbol
            lblUnitRightSized.Text = strUnit2Symbol
            lblUnitSmartCopy.Text = strUnit2Symbol
            lblUnitSystem.Text = strUnit2Symbol
            lblUnitUsable.Text = strUnit2Symbol

            ' The vendor decides the snapshot rule. This branch sets snapshot equal to marketing
            ' and leaves it out of net usable. The other branch takes a knob percentage of usable
            ' minus system and subtracts it.
            If cbVendor.Text = "EMC" Then
                ' for EMC, hide the smart copy region of the bar (set their 2nd point on that chart series to "empty")
                chartCapacityAllocations.Series("Default").Points(1).Empty = True
                ' for EMC, designate the mirror drives according to their allocations with the mirroring indicator (so we set their 4th point on that chart series to not "empty")
                chartDriveAllocations.Series("Default").Points(3).Empty = False
                ' Clariion Snapshot TB = BCV = Marketing TB
                gcSnapshot.NumericIndicators("Indicator1").Value = dblMarketingTB
                ToolTip1.SetToolTip(gcSnapshot, String.Format("(Smart) Copy TB = BCV = Marketing" & strTooltipExplanationTextCR & _
                                            "{0:#,##0.000} TB = {0:#,##0.000} = {0:#,##0.000}", dblMarketingTB))
                '
                dblSystemReserve = gcOSFSReserve.NumericIndicators("Indicator1").Value
                '
                '    Net Usable = Usable - System
                '
                dblNetUsableTB = dblUsableTB - dblSystemOverHeadAndOSFS
                '
                gcNetUsable.NumericIndicators("Indicator1").Value = dblNetUsableTB
                ' Here net usable is usable minus system only; in the example, 10.391 - 1.039 ≈
                ' 9.351.
                ToolTip1.SetToolTip(gcNetUsable, String.Format("Net Usable = Usable - System" & strTooltipExplanationTextCR & _
                                            "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000}", _
                                                          dblNetUsableTB, _
                                                          strUnit2Symbol, _
                                                          dblUsableTB, _
                                                          dblSystemOverHeadAndOSFS))
                '
                gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round(dblNetUsableTB / dblMarketingTB * 100, 2)
                ' Both percentages are rounded to two places. In the example, 9.351 / 14.4 gives
                ' 64.94 and 9.351 / 13.125 gives 71.25.
                gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round(dblNetUsableTB / dblRightSizedTB * 100, 2)
                '
            Else
                ' show the smart copy region of the bar again (set the 2nd point on that chart series to not "empty")
                chartCapacityAllocations.Series("Default").Points(1).Empty = False
                ' Snapshot before applying drives to knob
                If gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value > 0 Then
                    ' The knob is rounded to a whole percent first. A knob of 20 gives (10.391 -
                    ' 1.039) × 0.2 ≈ 1.870. A knob at or below zero gives no reserve and leaves
                    ' the percent printed in the tooltip at zero.
                    SnapshotReservePctFromKnob = Math.Round(gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value)
                    dblSnapshotReserveTB = (dblUsableTB - dblSystemOverHeadAndOSFS) * (SnapshotReservePctFromKnob / 100)
                Else
                    dblSnapshotReserveTB = 0
                End If
                '
                gcSnapshot.NumericIndicators("Indicator1").Value = dblSnapshotReserveTB
                ToolTip1.SetToolTip(gcSnapshot, String.Format("(Smart) Copy = Snapshot Reserve = (Usable - System) * (Snapshot Reserve % / 100)" & strTooltipExplanationTextCR & _
                                            "{0:#,##0.000} {1} = {0:#,##0.000} = ({2:#,##0.000} - {3:#,##0.000}) * ({4:0.0} / 100)", _
                                                          dblSnapshotReserveTB, _
                                                          strUnit2Symbol, _
                                                          dblUsableTB, _
                                                          dblSystemOverHeadAndOSFS, _
                                                          SnapshotReservePctFromKnob))
                '
                dblSystemReserve = gcOSFSReserve.NumericIndicators("Indicator1").Value
                '
                '    vii. Net Usable TB Net Usable = Usable - System - Snapshot
                '
                dblNetUsableTB = dblUsableTB - dblSystemOverHeadAndOSFS - dblSnapshotReserveTB

                ' Example: 10.391 - 1.039 - 1.870 ≈ 7.481, which makes efficiency 51.95% of
                ' marketing and 57.00% of right-sized.
                gcNetUsable.NumericIndicators("Indicator1").Value = dblNetUsableTB
                ToolTip1.SetToolTip(gcNetUsable, String.Format("Net Usable = Usable - System - (Smart) Copy" & strTooltipExplanationTextCR & _
                                            "{0:#,##0.000} {1} = {2:#,##0.000} - {3:#,##0.000} - {4:#,##0.000}", dblNetUsableTB, _
                                                          strUnit2Symbol, dblUsableTB, dblSystemOverHeadAndOSFS, dblSnapshotReserveTB))
                '
                gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value = Math.Round(dblNetUsableTB / dblMarketingTB * 100, 2)
                gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value = Math.Round(dblNetUsableTB / dblRightSizedTB * 100, 2)
                '
            End If

#End Region ' ' Capacity Visualizer Calculations

#Region "chart updates"

            '           chartDriveAllocations X and Y values are the number of drives

            chartDriveAllocations.Series("Default").Points(0).XValue = gcTotalHotSpares.NumericIndicators("Indicator1").Value
            ' Each slice uses its drive count as both X and Y. Point order is spares, parity,
            ' data, then mirror.
            chartDriveAllocations.Series("Default").Points(0).YValues(0) = gcTotalHotSpares.NumericIndicators("Indicator1").Value

            chartDriveAllocations.Series("Default").Points(1).XValue = gcTotalParityDrives.NumericIndicators("Indicator1").Value
            chartDriveAllocations.Series("Default").Points(1).YValues(0) = gcTotalParityDrives.NumericIndicators("Indicator1").Value

            chartDriveAllocations.Series("Default").Points(2).XValue = gcTotalDataDrives.NumericIndicators("Indicator1").Value
            chartDriveAllocations.Series("Default").Points(2).YValues(0) = gcTotalDataDrives.NumericIndicators("Indicator1").Value

            '
            '   the mirror drives are shown only when the user specified mirroring
            '
            If blnIsMirroringSelected Then
                ' The mirror count comes from the mirror gauge, which this method reads but never
                ' sets.
                chartDriveAllocations.Series("Default").Points(3).XValue = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(3).YValues(0) = gcTotalMirrorDrives.NumericIndicators("Indicator1").Value
                chartDriveAllocations.Series("Default").Points(3).Empty = False
            Else
                ' This runs after the vendor branch, so whenever mirroring is off it overrides the
                ' visible flag set there.
                chartDriveAllocations.Series("Default").Points(3).Empty = True
            End If

            ' _#Region capacitychartData
            chartCapacity.Series("Marketing").Points(0).YValues(0) = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)
            ' Each capacity series takes its gauge value rounded to two places. Marketing is also
            ' used as the axis maximum, because it is the tallest stack.
            chartCapacity.Series("Right Sized").Points(0).YValues(0) = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)
            chartCapacity.Series("Usable").Points(0).YValues(0) = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)
            chartCapacity.Series("System").Points(0).YValues(0) = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
            chartCapacity.Series("(Smart) Copy").Points(0).YValues(0) = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
            chartCapacity.Series("Net Usable").Points(0).YValues(0) = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)

            ' The datapoints are stacked, so we set the chart area y-axis maximum to the marketing value
            ' (tallest bar per column), thereby hiding the YValue numbers on the bars.
            chartCapacity.ChartAreas("Default").AxisY.Maximum = chartCapacity.Series("Marketing").Points(0).YValues(0)

#Region "usableEfficiencySensitivityData"

            ' Point 1 is the efficiency and point 0 is its remainder to 100, so the two slices
            ' always total 100; in the example they are 51.95 and 48.05.
            chartNetUsableEfficiencyMarketing.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
            chartNetUsableEfficiencyMarketing.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

            chartNetUsableEfficiencyMarketing.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)
            chartNetUsableEfficiencyMarketing.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyMarketing.NumericIndicators("Indicator1").Value, 2)

            ' Same split for the right-sized ratio; the example gives 57.00 and 43.00.
            chartNetUsableEfficiencyRightSized.Series("Default").Points(1).XValue = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
            chartNetUsableEfficiencyRightSized.Series("Default").Points(1).YValues(0) = Math.Round(gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)

            chartNetUsableEfficiencyRightSized.Series("Default").Points(0).XValue = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)
            chartNetUsableEfficiencyRightSized.Series("Default").Points(0).YValues(0) = Math.Round(100 - gcNetUsableEfficiencyRightSized.NumericIndicators("Indicator1").Value, 2)


            ' _chartCapacityAllocations

            chartCapacityAllocations.Series("Default").Points(0).XValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
            ' Y copies the X value that was already rounded, so both match the gauge to two
            ' places. Point 0 is system, point 1 snapshot and point 2 net usable.
            chartCapacityAllocations.Series("Default").Points(0).YValues(0) = chartCapacityAllocations.Series("Default").Points(0).XValue

            chartCapacityAllocations.Series("Default").Points(1).XValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
            chartCapacityAllocations.Series("Default").Points(1).YValues(0) = chartCapacityAllocations.Series("Default").Points(1).XValue

            chartCapacityAllocations.Series("Default").Points(2).XValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
            chartCapacityAllocations.Series("Default").Points(2).YValues(0) = chartCapacityAllocations.Series("Default").Points(2).XValue
            '

#End Region  '_usableEfficiencySensitivityData

#End Region ' ' chart updates

        End If

        ' These repaints run whether or not the capacity block ran.
        gcMarketing.Refresh()
        gcRightSized.Refresh()
        gcUsable.Refresh()
        gcOSFSReserve.Refresh()
        gcSnapshot.Refresh()
        gcNetUsable.Refresh()
        chartDriveAllocations.Refresh()
        chartCapacity.Refresh()
        chartCapacityAllocations.Refresh()

        ' Set up vars for printing
        Dim strUnit As String = CStr(IIf(rbBase10.Checked, "Base 10", "Base 2"))

        ' The report reuses the tooltip texts word for word, so it carries the same formulas and
        ' numbers. The printed right size is in the units left above, which means it was converted
        ' in base-10 mode.
        StringToPrint = "GaldaLor Synergy     Copyright © 2008-2010  Contoso Storage Corp.  All rights reserved." & vbCrLf & vbCrLf & vbCrLf & _
                                    "Ad Hoc Capacity Visualizer: Report" & vbCrLf & vbCrLf & _
                                    "Computation Base: " & strUnit & vbCrLf & vbCrLf & _
                                    "Vendor: " & cbVendor.Text & vbCrLf & _
                                    "Platform: " & cbPlatform.Text & vbCrLf & _
                                    "Disk Drive Type: " & cbDriveType.Text & vbCrLf & _
                                    "Disk Drive Type - Right Size (GB): " & CStr(dblSelectedDriveRightSize_GB) & vbCrLf & _
                                    "Quantity of Shelves: " & cbQtyShelves.Text & vbCrLf & _
                                    "Disks per Shelf: " & cbNumberOfDisksPerShelf.Text & vbCrLf & _
                                    "Spare Disks: " & CStr(dblTotalHotSpares) & vbCrLf & _
                                    "Parity Disks: " & CStr(dblTotalParityDrives) & vbCrLf & _
                                    "Data Disks: " & CStr(dblTotalDataDrives) & vbCrLf & _
                                    "Mirror Disks: " & gcTotalMirrorDrives.NumericIndicators("Indicator1").Value & vbCrLf & _
                                    "----------------------" & vbCrLf & _
                                    "Total Disks: " & CStr(dblTotalDrives) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcMarketing) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcRightSized) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcUsable) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcOSFSReserve) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcSnapshot) & vbCrLf & vbCrLf & vbCrLf & _
                                    ToolTip1.GetToolTip(gcNetUsable) & vbCrLf & vbCrLf & vbCrLf & _
                                    "GaldaLor Synergy     Copyright © 2008-2010  Contoso Storage Corp.  All rights reserved."

        ' With bDisableUpdateSpecs set, the results tree is left as it is; otherwise it is rebuilt
        ' on every pass.
        If Not bDisableUpdateSpecs Then
            Dim results As MyPortfolioDataRootNode = Nothing

            ' grab the results that you need to clear and regen
            If Not tvAdHocCapacityVisualizer.Nodes Is Nothing AndAlso _
                tvAdHocCapacityVisualizer.Nodes.Count > 0 AndAlso _
                tvAdHocCapacityVisualizer.Nodes(0).Tag.GetType() Is GetType(MyPortfolioDataRootNode) Then

                ' An existing root node is reused. Its input and output children are emptied so
                ' the nodes created below do not pile up on earlier ones, and its specifications
                ' are refreshed.
                results = CType(tvAdHocCapacityVisualizer.Nodes(0).Tag, MyPortfolioDataRootNode)
                ' clear out your existing children for inputs and output nodes
                results.UserSelections.Children.Clear()
                results.Results.Children.Clear()

                ' update the specifications with any changes entered by the user
                results.Specifications.updateSpecs(myPlugin, GetSynergyXmlContext(), myPlugin.getPluginVersion().ToString())
            End If

            ' Establish a results node and generate a Results node hierarchy
            If results Is Nothing Then
                ' A new root is created and given the database source only when no existing root
                ' was found above.
                results = MyPortfolioNodeFactory.Instance.createDataRootNode(myPlugin)
                results.Specifications.DatabaseSource = GetSynergyXmlContext()
            End If
            results.ImageIndex = 4
            results.SelectedImageIndex = results.ImageIndex

            Dim dblWorkingValue As Double = 0
            ' Recomputed from the radio button because the base chosen earlier was local to the
            ' capacity block.
            Dim intComputationalBase As Integer = CInt(IIf(rbBase10.Checked, 1000, 1024))
            Dim strRightSizeUnit As String = ""

            ' create the Parent node
            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeComputationalBase", 0, "Computational Base", intComputationalBase, intComputationalBase)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeVendor", 0, "Vendor", cbVendor.Text, cbVendor.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodePlatform", 0, "Platform", cbPlatform.Text, cbPlatform.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeOS", 0, "Platform OS", cbOperatingSystem.Text, cbOperatingSystem.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeDriveType", 0, "Drive Type", cbDriveType.Text, cbDriveType.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeQtyShelves", 0, "Qty Shelves", cbQtyShelves.Text, cbQtyShelves.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeDisksPerShelf", 0, "Disks per Shelf", cbNumberOfDisksPerShelf.Text, cbNumberOfDisksPerShelf.Text)

            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeInternalDriveType", 0, "Internal Drive Type", cbInternalDriveType.Text, cbInternalDriveType.Text)

            ' The vendor decides whether the mirroring checkbox or the snapshot percent is
            ' recorded. The percent is taken from the numeric up-down, while the calculation above
            ' reads the knob.
            If cbVendor.Text = "EMC" Then
                MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                    "nodeEnableBCV", 0, "Enable SnapView Mirroring", cbEnableBCV.Checked, cbEnableBCV.Checked)
            Else
                dblWorkingValue = CDbl(nUpDnPctSnapShotReserve.Value)
                MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                    "nodePctSnapShotReserve", 0, "Percent Snapshot Reserve", String.Format("{0:N2}", dblWorkingValue), dblWorkingValue)
            End If
            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeRAIDType", 0, "RAID Type", cbRAIDType.Text, cbRAIDType.Text)

            dblWorkingValue = CDbl(nUpDnHotSpares.Value)
            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeHotSpares", 0, "Hot Spares", dblWorkingValue, dblWorkingValue)

            dblWorkingValue = CDbl(nUpDnDrivesPerRAIDGroup.Value)
            MyPortfolioNodeFactory.Instance.createDataNode(results.UserSelections, _
                "nodeDrivesPerRAIDGroup", 0, "Drives per RAID Group", dblWorkingValue, dblWorkingValue)

            strRightSizeUnit = CStr(IIf(rbBase10.Checked, "TB", "TiB"))

            ' OSFS RESERVE
            dblWorkingValue = Math.Round(gcOSFSReserve.NumericIndicators("Indicator1").Value, 2)
            ' Capacity results are read back from the gauges and rounded to two places, while the
            ' drive counts below use the locals unrounded.
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeOSFSReserve", 4, "OS FS Reserve (" & strRightSizeUnit & ")", dblWorkingValue, dblWorkingValue)

            ' TOTAL DISK HOTSPARES
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeDiskTotalHotSpares", 4, "Total Disk Hot Spares", dblTotalHotSpares, dblTotalHotSpares)

            ' TOTAL DISK PARITY
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeDiskTotalParity", 4, "Total Disk Parity", dblTotalParityDrives, dblTotalParityDrives)

            ' TOTAL DISK DATA
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeDiskTotalData", 4, "Total Disk Data", dblTotalDataDrives, dblTotalDataDrives)

            ' TOTAL DISKS
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeDiskTotal", 4, "Total Disk", dblTotalDrives, dblTotalDrives)

            ' MARKETING
            dblWorkingValue = Math.Round(gcMarketing.NumericIndicators("Indicator1").Value, 2)
            ' Labelled TB in both modes, because marketing always uses the 1000 divisor.
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeMarketing", 4, "Marketing (TB)", dblWorkingValue, dblWorkingValue)


            ' RIGHT SIZED
            dblWorkingValue = Math.Round(gcRightSized.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeRightSized", 4, "Right Sized (" & strRightSizeUnit & ")", dblWorkingValue, dblWorkingValue)

            ' USABLE
            dblWorkingValue = Math.Round(gcUsable.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeUsable", 4, "Usable (" & strRightSizeUnit & ")", dblWorkingValue, dblWorkingValue)


            ' SMART COPY
            dblWorkingValue = Math.Round(gcSnapshot.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeSnapshot", 4, "(Smart) Copy (" & strRightSizeUnit & ")", dblWorkingValue, dblWorkingValue)

            ' NET USABLE
            dblWorkingValue = Math.Round(gcNetUsable.NumericIndicators("Indicator1").Value, 2)
            MyPortfolioNodeFactory.Instance.createDataNode(results.Results, _
                "nodeNetUsable", 4, "Net Usable (" & strRightSizeUnit & ")", dblWorkingValue, dblWorkingValue)

            ' Update our treeview with the results node
            Dim newTreeViewNode As TreeNode = MyPortfolioNodeFactory.Instance.createTreeNode(results, Nothing, True, True)

            ' The whole tree is replaced inside BeginUpdate/EndUpdate so it redraws once. The new
            ' root is then expanded, selected and scrolled into view.
            tvAdHocCapacityVisualizer.BeginUpdate()
            tvAdHocCapacityVisualizer.Nodes.Clear()
            tvAdHocCapacityVisualizer.Nodes.Add(newTreeViewNode)
            tvAdHocCapacityVisualizer.ExpandAll()
            tvAdHocCapacityVisualizer.SelectedNode = newTreeViewNode
            newTreeViewNode.EnsureVisible()
            tvAdHocCapacityVisualizer.EndUpdate()
        End If

    End Sub


#End Region ' ' Methods

End Class
