Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdalor.pelnevan.synergy.pluginAPI

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

    'for setting hot spares 

    Private Sub cbRAIDType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbRAIDType.SelectedIndexChanged
        'Default State
        gbDrivesPerRAIDGroup.Enabled = True

        If cbVendor.Text = "EMC" Then
            ' The remembered hot spare count is capped by the total drive count, so an intention
            ' of 4 spares with 3 drives gives 3. Only the RAID-1 and RAID-1/0 branches use it.
            Dim mirroredHotSpares As Integer = Math.Min(lastHotSparesIntention, getTotalDrives())

            Select Case cbRAIDType.Text

                Case EMC_RAID_0
                    ' The range and control limits are in place before the default passes through
                    ' getValidDrivesPerRaid, so the default is checked against the new limits.
                    setDrivesPerRaidGroupRange(3, 16)
                    SyncNumericUpDownControlLimits()
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(getValidDrivesPerRaid(PublicDefaultDrivesPerRAID_0_RAIDGroup))
                    gbDrivesPerRAIDGroup.Enabled = False

                Case EMC_RAID_1
                    setDrivesPerRaidGroupRange(0, 2)
                    SyncNumericUpDownControlLimits()
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(getValidDrivesPerRaid(PublicDefaultDrivesPerRAID_1_RAIDGroup))
                    gbDrivesPerRAIDGroup.Enabled = False
                    ' Assigning NumericUpDown.Value throws if the value lies outside the control's
                    ' Minimum and Maximum.
                    gcLinearHotSpares.LinearGauges("Default").Pointers("Default").Value = mirroredHotSpares
                    nUpDnHotSpares.Value = mirroredHotSpares
                    gcTotalHotSpares.NumericIndicators("Indicator1").Value = mirroredHotSpares

                Case EMC_RAID_10
                    setDrivesPerRaidGroupRange(4, 16)
                    SyncNumericUpDownControlLimits()
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(getValidDrivesPerRaid(PublicDefaultDrivesPerRAID_10_RAIDGroup))
                    gbDrivesPerRAIDGroup.Enabled = False
                    gcLinearHotSpares.LinearGauges("Default").Pointers("Default").Value = mirroredHotSpares
                    nUpDnHotSpares.Value = mirroredHotSpares
                    gcTotalHotSpares.NumericIndicators("Indicator1").Value = mirroredHotSpares

                Case EMC_RAID_3
                    ' Here the default is set before the range, and the control limits are synced
                    ' only by the shared call after the Select.
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(PublicDefaultDrivesPerRAID_3_RAIDGroup)
                    setDrivesPerRaidGroupRange(5, 9)

                Case EMC_RAID_5
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(PublicDefaultDrivesPerRAID_5_RAIDGroup)
                    setDrivesPerRaidGroupRange(3, 16)

                Case EMC_RAID_6
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(PublicDefaultDrivesPerRAID_6_RAIDGroup)
                    setDrivesPerRaidGroupRange(4, 28)

                Case Else
                    ' An unknown EMC RAID type allows 0 to 100 drives, while the other fallbacks
                    ' start at 1.
                    setDrivesPerRaidGroupRange(0, 100)
                    SyncNumericUpDownControlLimits()
            End Select
        ElseIf cbVendor.Text = "GaldaLor" Then
            ' A missing drive or drive row counts as non-SATA, so the larger group caps apply.
            Dim dBoundDrive As DM.BoundPlatformOSDriveRow = getSelectedDrive()
            Dim isDriveTypeSATA As Boolean = False
            If Not dBoundDrive Is Nothing AndAlso Not dBoundDrive.DriveRow Is Nothing Then
                isDriveTypeSATA = (StringComparer.InvariantCultureIgnoreCase.Compare("SATA", dBoundDrive.DriveRow.DriveType) = 0)
            End If

            Select Case cbRAIDType.Text
                Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                    ' SATA drives halve the cap to 7 drives instead of 14, and
                    ' getUpdatedMaxRaidGroupSize then adjusts it. Plain and SyncMirror RAID-4
                    ' share the same limits.
                    Dim maxRaidGroupSizeForRAID4 As Integer = getUpdatedMaxRaidGroupSize(IIf(isDriveTypeSATA, 7, 14))
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then setDrivesPerRaidGroup(PublicDefaultDrivesPerRAID_4_RAIDGroup)
                    setDrivesPerRaidGroupRange(2, maxRaidGroupSizeForRAID4)

                Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                    ' The cap is 16 drives for SATA and 28 otherwise, and both plain and mirrored
                    ' RAID-DP need at least 3 drives.
                    Dim maxRaidGroupSizeForRAIDDP As Integer = getUpdatedMaxRaidGroupSize(IIf(isDriveTypeSATA, 16, 28))
                    If Not nUpDnDrivesPerRAIDGroupUserSpecd Then
                        ' When IsONTAP8And2TBDrive is true, the default is 12 drives in place of
                        ' the usual RAID-DP default.
                        If IsONTAP8And2TBDrive() Then
                            setDrivesPerRaidGroup(12)
                        Else
                            setDrivesPerRaidGroup(PublicDefaultDrivesPerRAID_DP_RAIDGroup)
                        End If
                    End If
                    setDrivesPerRaidGroupRange(3, maxRaidGroupSizeForRAIDDP)

                Case Else
                    setDrivesPerRaidGroupRange(1, 100)
                    SyncNumericUpDownControlLimits()
            End Select
        Else
            setDrivesPerRaidGroupRange(1, 100)
            SyncNumericUpDownControlLimits()
        End If

        ' These calls run on every path. They cover the branches that set a range without syncing,
        ' and they refresh shelf counts, RAID controls and group size before Recalculate runs.
        SyncNumericUpDownControlLimits()
        PopulateShelfQuantities()
        AdjustRaidControls()
        updateRaidGroupSize()
        Recalculate()
    End Sub

    Private Sub Recalculate()
        ' EMC selections always use RecalculateOriginal. Other vendors reach recalculateRefactored
        ' unless the debug condition holds.
        If cbVendor.Text = "EMC" OrElse CBool(0 And (CLng(upDownDebug.Value) And &H1) = 1) Then
            RecalculateOriginal()
        Else
            recalculateRefactored()
        End If
    End Sub

    ''' <summary>
    ''' Changing the debug value reruns the same vendor-based choice without touching any RAID
    ''' setting.
    ''' </summary>
    Private Sub debugTestChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles upDownDebug.ValueChanged
        Recalculate()
    End Sub
End Class
