Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing

Imports com.galdalor.pelnevan.synergy.common.modCommon
Imports com.galdalor.pelnevan.synergy.interfaces
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.gui
Imports System.Text.RegularExpressions
Imports Dundas.Gauges.WinControl

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm


    '******************************************************************************
    '* Disk Sizing RAID-DP Calculation
    '******************************************************************************

#Region "Declarations"


#End Region 'Declarations

#Region "Populate Dropdownboxes"

    ''' <summary>
    ''' Rebuilds the RAID type list for the current vendor while keeping the user's previous choice
    ''' if it is still offered. Fallback order is previous text, then the vendor default, then the
    ''' first item. An unknown vendor with no mirror types leaves the list empty, and the handler is
    ''' then called directly because no selection change will raise it.
    ''' </summary>
    Private Sub PopulateRaidTypes()
        ' Captured before Clear, because clearing the items also clears the combo text.
        Dim strRaidTypeTemp As String = cbRAIDType.Text
        Dim strDefaultRaidType As String = Nothing
        cbRAIDType.Items.Clear()

        Select Case cbVendor.Text
            Case "EMC"
                For ndx As Integer = 0 To EMC_RAID_TYPES.Length - 1
                    cbRAIDType.Items.Add(EMC_RAID_TYPES(ndx))
                Next
                strDefaultRaidType = EMC_RAID_5
            Case "GaldaLor"
                For ndx As Integer = 0 To GALDALOR_RAID_TYPES.Length - 1
                    cbRAIDType.Items.Add(GALDALOR_RAID_TYPES(ndx))
                Next
                strDefaultRaidType = GALDALOR_RAID_DP
                ' GaldaLor expresses mirroring through the SyncMirror RAID types, so the separate
                ' mirroring checkbox is unchecked.
                cbEnableBCV.Checked = False
            Case Else
        End Select

        Dim intMaxNoOfShelves As Integer = GetMaximumShelves()
        ' Mirroring needs at least two shelves, so both the checkbox and the SyncMirror types
        ' depend on the platform allowing more than one shelf.
        If intMaxNoOfShelves > 1 Then
            cbEnableBCV.Enabled = True
            If cbVendor.Text = "GaldaLor" Then
                For ndx As Integer = 0 To GALDALOR_RAID_MIRROR_TYPES.Length - 1
                    cbRAIDType.Items.Add(GALDALOR_RAID_MIRROR_TYPES(ndx))
                Next
            End If
        Else
            cbEnableBCV.Checked = False
            cbEnableBCV.Enabled = False
        End If

        ' FindStringExact returns -1 when the text is not in the rebuilt list, for example RAID-5
        ' after switching from EMC to GaldaLor.
        Dim objIndex As Object = cbRAIDType.FindStringExact(strRaidTypeTemp)
        If objIndex < 0 Then
            objIndex = cbRAIDType.FindStringExact(strDefaultRaidType)
        End If
        If objIndex >= 0 Then
            cbRAIDType.SelectedIndex = objIndex
        Else
            If cbRAIDType.Items.Count > 0 Then
                cbRAIDType.SelectedIndex = 0
            Else
                cbRAIDType_SelectedIndexChanged(cbRAIDType, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the shelf-count list from the platform's maximum. With mirroring and a maximum of 5 it
    ''' offers 2 and 4 (step 2). A platform without internal disks offers 1 to 5, and one with
    ''' internal disks offers 0 to 5, since zero shelves still leaves the internal drives. A maximum
    ''' of 0 yields the single entry 0 and the combo is disabled.
    ''' </summary>
    Private Sub PopulateShelfQuantities()
        Dim intMinNoOfShelves As Integer = 0
        Dim intMaxNoOfShelves As Integer = GetMaximumShelves()
        Dim intShelfStep As Integer = 1
        Dim strIniQty As String = cbQtyShelves.Text

        If intMaxNoOfShelves > 0 Then
            ' Even steps starting at 2 keep the shelves split equally between the two mirrored
            ' halves.
            If (IsMirroringSelected() And intMaxNoOfShelves > 1) Then
                intMinNoOfShelves = 2
                intShelfStep = 2
            ElseIf GetPlatformInternalDisks(getSelectedPlatform()) <= 0 Then
                intMinNoOfShelves = 1
            End If
        End If

        cbQtyShelves.Items.Clear()

        For ndx As Integer = intMinNoOfShelves To intMaxNoOfShelves Step intShelfStep
            cbQtyShelves.Items.Add(ndx)
        Next

        ' The handler is called explicitly when the earlier quantity is gone, so the totals and
        ' gauge limits are rebuilt from the new list instead of keeping values for a count no
        ' longer offered.
        Dim blnTriggerSelection As Boolean = False
        Dim objIndex As Integer = cbQtyShelves.FindStringExact(strIniQty)
        If objIndex >= 0 Then
            cbQtyShelves.SelectedIndex = objIndex
        Else
            If cbQtyShelves.Items.Count > 0 Then
                cbQtyShelves.SelectedIndex = 0
                blnTriggerSelection = True
            Else
                ' With an empty list, a refresh is only needed if a quantity was shown before;
                ' otherwise there is nothing stale to reset.
                blnTriggerSelection = Not String.IsNullOrEmpty(strIniQty)
            End If
        End If

        If blnTriggerSelection Then
            cbQtyShelves_SelectedIndexChanged(cbQtyShelves, Nothing)
        End If

        cbQtyShelves.Enabled = (intMaxNoOfShelves > 0)
    End Sub

    ''' <summary>
    ''' Hard-coded mapping from vendor and platform name to shelf size: 15 for EMC, 12 or 20 for the
    ''' listed small GaldaLor platforms, and 14 for everything else. It sets only the field and
    ''' leaves the shelf-size combo untouched.
    ''' </summary>
    Private Sub updateDrivesPerShelfOld0()
        Select Case cbVendor.Text
            Case "EMC"
                DrivesPerShelf = 15
            Case "GaldaLor"
                Select Case cbPlatform.Text
                    Case "S550", "FAS2020", "FAS2020C"
                        DrivesPerShelf = 12
                    Case "FAS2050", "FAS2050C"
                        DrivesPerShelf = 20
                    Case Else
                        DrivesPerShelf = 14
                End Select
            Case Else
                DrivesPerShelf = 14
        End Select
    End Sub

    ''' <summary>
    ''' Same mapping as updateDrivesPerShelfOld0, but it also fills the shelf-size combo. Fixed-size
    ''' platforms get one disabled entry, and other platforms get an enabled choice of 14 or 24
    ''' slots; the first entry is then selected.
    ''' </summary>
    Private Sub updateDrivesPerShelfXml()
        cbNumberOfDisksPerShelf.Items.Clear()
        Select Case cbVendor.Text
            Case "EMC"
                cbNumberOfDisksPerShelf.Enabled = False
                cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(15, "15 Disks/Shelf"))
                DrivesPerShelf = 15
            Case "GaldaLor"
                Select Case cbPlatform.Text
                    Case "S550", "FAS2020", "FAS2020C"
                        cbNumberOfDisksPerShelf.Enabled = False
                        cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(12, "12 Disks/Shelf"))
                        DrivesPerShelf = 12
                    Case "FAS2050", "FAS2050C"
                        cbNumberOfDisksPerShelf.Enabled = False
                        cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(20, "20 Disks/Shelf"))
                        DrivesPerShelf = 20
                    Case Else
                        cbNumberOfDisksPerShelf.Enabled = True
                        DrivesPerShelf = 14
                        '2 disks per shelf is also possible (for DS4246) but edge case for now.
                        cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(14, "14 Disks/Shelf (DS14)"))
                        cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(24, "24 Disks/Shelf (DS4243)"))
                End Select
            Case Else
                cbNumberOfDisksPerShelf.Enabled = True
                DrivesPerShelf = 14
                cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(14, "14 Disks/Shelf (DS14)"))
                cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(24, "24 Disks/Shelf (DS4243)"))

        End Select
        cbNumberOfDisksPerShelf.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Single entry point for refreshing shelf sizes, so callers do not depend on which variant is
    ''' in use.
    ''' </summary>
    Private Sub updateDrivesPerShelf()
        updateDrivesPerShelfDmb()
    End Sub

    ''' <summary>
    ''' Offers only shelves bound to the selected platform that accept the selected drive, matched
    ''' by DriveId. A compatible 24-slot shelf named DS4243 appears as "24 Disks (DS4243)" with
    ''' value 24. The previous text is kept when it still exists. When no shelf qualifies, or
    ''' platform or drive is missing, a disabled "Internal Drives" entry with value 0 stands in.
    ''' </summary>
    Private Sub updateDrivesPerShelfDmb()
        Dim blnTriggerSelection
        Dim platform As BoundPlatformOSRow = getSelectedPlatform()
        Dim selectedDrive As BoundPlatformOSDriveRow = getSelectedDrive()
        Dim strCurrSelection As String
        strCurrSelection = cbNumberOfDisksPerShelf.Text
        cbNumberOfDisksPerShelf.Items.Clear()
        ' And evaluates both sides here, which is harmless because neither IsNot test can fail.
        If platform IsNot Nothing And selectedDrive IsNot Nothing Then
            For Each platformShelfRow As BoundPlatformOSShelfRow In platform.GetBoundPlatformOSShelfRows()
                Dim shelf As ShelfRow = platformShelfRow.ShelfRow
                Dim hasCompatibleDrive As Boolean = False
                For Each drive As BoundShelfDriveRow In shelf.GetBoundShelfDriveRows()
                    If drive.DriveId = selectedDrive.DriveId Then
                        hasCompatibleDrive = True
                        Exit For
                    End If
                Next
                If hasCompatibleDrive Then
                    Dim driveCount As Integer = shelf.DriveSlotCount
                    Dim diskCount As String = "" & driveCount & " Disks (" & shelf.ShelfName & ")"
                    cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(driveCount, diskCount))
                End If
            Next
        End If
        blnTriggerSelection = False
        If cbNumberOfDisksPerShelf.Items.Count > 0 Then
            cbNumberOfDisksPerShelf.Enabled = True
            Dim ndxIniNoOfDisks As Integer = -1
            If Not String.IsNullOrEmpty(strCurrSelection) Then
                ndxIniNoOfDisks = cbNumberOfDisksPerShelf.FindStringExact(strCurrSelection)

            End If
            If ndxIniNoOfDisks >= 0 Then
                cbNumberOfDisksPerShelf.SelectedIndex = ndxIniNoOfDisks
            Else
                cbNumberOfDisksPerShelf.SelectedIndex = 0
            End If
        Else
            cbNumberOfDisksPerShelf.Enabled = False
            cbNumberOfDisksPerShelf.Items.Add(New SynergyDataManagerItem(0, "Internal Drives"))
            cbNumberOfDisksPerShelf.SelectedIndex = 0
            ' Switching into the Internal Drives placeholder from a real shelf size forces the
            ' handler, so the shelf size is re-read. Staying on Internal Drives does not trigger
            ' it again.
            If strCurrSelection IsNot Nothing Then
                blnTriggerSelection = (strCurrSelection <> "Internal Drives")
            End If
        End If
        If blnTriggerSelection Then
            cbNumberOfDisksPerShelf_SelectedIndexChanged(cbNumberOfDisksPerShelf, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The enabled state of cbInternalDriveType is the flag for whether internal drives are usable.
    ''' When they are not, the handler either rejects the tab or explains why the internal list is
    ''' empty, depending on whether the platform has an internal shelf at all.
    ''' </summary>
    Private Sub tcDisksPerShelf_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcDisksPerShelf.SelectedIndexChanged
        If cbInternalDriveType.Enabled = True Then
            btnNoCompatibleInternalDisksMoreInfo.Visible = False
            lblNoCompatibleInternalDisksMoreInfo.Visible = False
            lblInternalCapacity.Enabled = True
            cbInternalDriveType.Enabled = True
            lblInternalDriveType.Enabled = True
        Else
            If tcDisksPerShelf.SelectedIndex <> intExternalDriveTabNdx Then
                If Not isInternalDiskContainingPlatform(getSelectedPlatform()) Then
                    Dim strWarningMsg As String = "The " & _
                        tcDisksPerShelf.TabPages(tcDisksPerShelf.SelectedIndex).Text & _
                        " tab is not valid for the platform " & cbPlatform.Text
                    ' The tab is switched back before the message box opens, so the invalid tab is
                    ' never left selected while the modal message waits.
                    tcDisksPerShelf.SelectedIndex = intExternalDriveTabNdx
                    MsgBox(strWarningMsg, , "Tab is disabled")
                Else
                    txtInternalCapacity.Text = "No compatible disks found"
                    lblNoCompatibleInternalDisksMoreInfo.Text = "No disks"
                    lblNoCompatibleInternalDisksMoreInfo.Visible = True
                    btnNoCompatibleInternalDisksMoreInfo.Visible = True
                    lblInternalCapacity.Enabled = False
                    cbInternalDriveType.Enabled = False
                    lblInternalDriveType.Enabled = False
                    ' Uses the selected external drive's marketing capacity, truncated, so 600.9
                    ' is shown as 600GB.
                    If getSelectedDrive() IsNot Nothing Then
                    strDisabledInternalDrivesMoreInfoMessage = "Internal disks are currently limited to the same capacity " & _
                                "that is selected for the external disks. No " & _
                                Math.Truncate(getSelectedDrive().DriveRow.MarketingCapacity_GB) & "GB disks were found that are " & _
                                "compatible with the internal shelf of the selected platform. Please select a different " & _
                                "external drive if you want to have internal disks."
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unanchored match, so any model text containing "FAS2" followed by three digits counts,
    ''' including suffixed names such as FAS2050C.
    ''' </summary>
    Private Function isInternalDiskContainingPlatform(ByVal platform As BoundPlatformOSRow) As Boolean
        Dim rgx As New Regex("FAS2\d\d\d")
        Return rgx.IsMatch(platform.PlatformModel)
    End Function

    Private Sub updateEnableInternalDisksTab(ByVal platform As BoundPlatformOSRow)
        updateEnableInternalDisksTab(isInternalDiskContainingPlatform(platform))
    End Sub

    ''' <summary>
    ''' Disabling moves the internal tab page to the back and selects tab 0. That selection change
    ''' can raise the tab handler, which then sees the internal combo already disabled.
    ''' </summary>
    Private Sub updateEnableInternalDisksTab(ByVal blnEnabled As Boolean)
        cbInternalDriveType.Enabled = blnEnabled
        If blnEnabled = False Then
            tabPageInternalDisks.SendToBack()
            tcDisksPerShelf.SelectedIndex = 0
        End If
    End Sub

#End Region 'Populate Dropdownboxes

#Region "Event Handlers: React to ComboBox/NumericUpDown Selection Changed"

    ''' <summary>
    ''' Formats part number, truncated capacity, drive type and truncated speed; part P with 600.9
    ''' GB, SAS and 15 gives "P (600GB SAS, 15k)".
    ''' </summary>
    Private Function getDriveDisplayText(ByVal drvRow As DriveRow) As String
        Dim DIS_STR As String = "{0} ({1}GB {2}, {3}k)"
        Dim capacityGb As Decimal = Decimal.Truncate(drvRow.MarketingCapacity_GB)
        Dim strArray As String() = {drvRow.PartNumber, capacityGb, _
                                    drvRow.DriveType, Decimal.Truncate(drvRow.DriveSpeed)}
        Dim displayText As String = String.Format(DIS_STR, strArray)
        Return displayText
    End Function

    ''' <summary>
    ''' Variant for internal shelf drives; it uses the part description instead of the part number
    ''' and appends the slot count, for example "… 15k, 12 slots)".
    ''' </summary>
    Private Function getDriveDisplayText(ByVal drvRow As DriveRow, ByVal slots As Integer) As String
        Dim DIS_STR As String = "{0} ({1}GB {2}, {3}k, {4} slots)"
        Dim capacityGb As Decimal = Decimal.Truncate(drvRow.MarketingCapacity_GB)
        Dim strArray As String() = {drvRow.PartDescription, capacityGb, _
                                    drvRow.DriveType, Decimal.Truncate(drvRow.DriveSpeed), slots}
        Dim displayText As String = String.Format(DIS_STR, strArray)
        Return displayText
    End Function

    ''' <summary>
    ''' Collects drives from the platform model's embedded shelves whose marketing capacity equals
    ''' that of the selected external drive. Each item carries the BoundShelfDriveRow as its value.
    ''' With no drive selected the list is empty, and drives found on several embedded shelves are
    ''' each added.
    ''' </summary>
    Private Function getEmbeddedDrives(ByVal platform As BoundPlatformOSRow) As List(Of Object)
        Dim drive As BoundPlatformOSDriveRow = getSelectedDrive()
        Dim devices As New List(Of Object)
        For Each embd As EmbeddedPlatformShelfDetailRow In platform.PlatformModelRow.GetEmbeddedPlatformShelfDetailRows()
            For Each shelfDrive As BoundShelfDriveRow In embd.ShelfRow.GetBoundShelfDriveRows()
                If drive IsNot Nothing AndAlso drive.DriveRow.MarketingCapacity_GB = shelfDrive.DriveRow.MarketingCapacity_GB Then
                    devices.Add(New SynergyDataManagerItem(shelfDrive, getDriveDisplayText(shelfDrive.DriveRow, shelfDrive.ShelfRow.DriveSlotCount)))
                End If
            Next
        Next
        Return devices
    End Function

    ''' <summary>
    ''' Fills the internal drive combo. A "None" entry with a Nothing value is prepended only when
    ''' matches exist, and index 1, the first real drive, is preselected. The returned list
    ''' therefore has entries exactly when some internal drive matched, which callers use to enable
    ''' the internal tab.
    ''' </summary>
    Private Function updateEmbeddedDrives(ByVal platform As BoundPlatformOSRow) As List(Of Object)
        cbInternalDriveType.Items.Clear()
        Dim devices As List(Of Object) = getEmbeddedDrives(platform)
        If devices.Count > 0 Then
            devices.Insert(0, New SynergyDataManagerItem(Nothing, "None"))
            cbInternalDriveType.Items.AddRange(devices.ToArray())
            cbInternalDriveType.SelectedIndex = 1
        End If
        Dim internalDisks As Integer = GetPlatformInternalDisks(platform)
        ' Reflects the platform's internal disk count regardless of whether any compatible
        ' internal drive was found.
        txtInternalCapacity.Text = internalDisks.ToString() & " disks"
        Return devices
    End Function

    ''' <summary>
    ''' Applies the vendor default group size for the selected drive type unless the user has set
    ''' one on the gauge. GaldaLor SATA gets 12 when IsONTAP8And2TBDrive holds and 14 otherwise; SAS
    ''' and FC get 16. Other drive types and EMC keep the current value.
    ''' </summary>
    Private Sub updateRaidGroupSize()
        If getSelectedDrive() IsNot Nothing Then
            If (Not nUpDnDrivesPerRAIDGroupUserSpecd) Then
                Select Case cbVendor.Text
                    Case "EMC"
                        'default for EMC - leave as is 
                    Case "GaldaLor"
                        Select Case getSelectedDrive().DriveRow.DriveType
                            Case "SATA"
                                If IsONTAP8And2TBDrive() Then
                                    setDrivesPerRaidGroup(12)
                                Else
                                    setDrivesPerRaidGroup(14)
                                End If
                            Case "SAS", "FC"
                                setDrivesPerRaidGroup(16)
                        End Select
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Caps a RAID group size by the capacity the OS version allows, then never returns more than
    ''' max. For an OS named "ONTAP 8.1", the text after the last space gives version 8.1. Numbers
    ''' from 8 to below 10 divide 30 × 1024³ by the drive's right-sized KiB capacity, and 7.3 up to
    ''' 8 uses 16 × 1024³. Other or unparsed versions divide 16 × 1024³ by the high physical
    ''' capacity without adding parity drives.
    ''' </summary>
    Private Function getUpdatedMaxRaidGroupSize(ByVal max As Integer) As Integer
        Dim oneGb As Double = 1024 * 1024 * 1024
        Dim maxFor8Tb As Double = 16 * oneGb
        Dim MAX_RG As Integer = max
        Dim ontapOs As String = cbOperatingSystem.Text
        If ontapOs IsNot Nothing AndAlso ontapOs.StartsWith("ONTAP") AndAlso getSelectedDrive() IsNot Nothing Then
            Dim ontapVersion As New Version(0, 0, 0, 0)
            Dim ndxSpace As Integer = ontapOs.LastIndexOf(" ")
            If ndxSpace > 0 Then
                ontapOs = ontapOs.Substring(ndxSpace)
                Dim rgxVersion As New Regex("\d+(\.\d+){1,3}")
                Dim ontapVersionMatch As Match = rgxVersion.Match(ontapOs)
                If ontapVersionMatch.Success Then
                    ontapVersion = New Version(ontapVersionMatch.Value)
                End If
            End If
            ' The 8.x test comes first; the following 7.3 test also spans up to 10, so in practice
            ' it only catches versions from 7.3 to below 8.
            If ontapVersion.CompareTo(New Version(8, 0)) >= 0 And ontapVersion.CompareTo(New Version(10, 0, 0, 0)) < 0 Then
                'For ONTAP 8.x, use 30TB Max
                Dim maxRaidGroupTb As Double = 30.0 * oneGb
                ' Example: 30 × 1073741824 = 32212254720 divided by a capacity of 1000000000 KiB
                ' floors to 32 data drives. RAID-DP then adds 2 to give 34, and the final Min with
                ' max may lower that.
                MAX_RG = Math.Floor(maxRaidGroupTb / getSelectedDrive().DriveRow.RightSizedCapacity_KiB)
                Select Case cbRAIDType.Text
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                        ' Parity drives do not count toward the capacity cap, so they are added on
                        ' top: one for RAID-4 and two for RAID-DP, including the mirrored
                        ' variants.
                        MAX_RG = MAX_RG + 1
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                        MAX_RG = MAX_RG + 2
                End Select

            ElseIf ontapVersion.CompareTo(New Version(7, 3)) >= 0 And ontapVersion.CompareTo(New Version(10, 0, 0, 0)) < 0 Then
                'ONTAP 7.3.x all have a 16TB Max
                MAX_RG = Math.Floor(maxFor8Tb / getSelectedDrive().DriveRow.RightSizedCapacity_KiB)
                Select Case cbRAIDType.Text
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                        MAX_RG = MAX_RG + 1
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                        MAX_RG = MAX_RG + 2
                End Select
            Else
                MAX_RG = Math.Floor(maxFor8Tb / getSelectedDrive().DriveRow.HighPhysCapacity_KiB)
            End If
        End If
        MAX_RG = Math.Min(MAX_RG, max)
        Return MAX_RG
    End Function

    ''' <summary>
    ''' Order matters: shelf sizes depend on the drive, the group default on its type, the internal
    ''' list on its capacity, and the internal tab on that list. Only then is everything
    ''' recalculated.
    ''' </summary>
    Private Sub cbDriveType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDriveType.SelectedIndexChanged
        'Date: 5/31/2013
        'Change the number of drives per shelf according to the drive type selected.
        updateDrivesPerShelf()
        updateRaidGroupSize()
        Dim devices As List(Of Object) = updateEmbeddedDrives(getSelectedPlatform)
        updateEnableInternalDisksTab(devices.Count > 0)
        Recalculate()
    End Sub


    ''' <summary>
    ''' If the shelf text does not parse, TryParse leaves shelves at 0 and only internal disks
    ''' count. For example, 3 shelves of 14 plus 12 internal gives 54.
    ''' </summary>
    Private Function getTotalDrives() As Integer
        Dim internalDisks As Integer = GetPlatformInternalDisks(getSelectedPlatform())
        Dim shelves As Integer
        Integer.TryParse(cbQtyShelves.Text, shelves)
        getTotalDrives = shelves * DrivesPerShelf + internalDisks
    End Function

    ''' <summary>
    ''' Mirroring splits the total evenly, so 54 drives show 27 mirror and 27 subtotal. The
    ''' hot-spare gauge maximum is the total minus the parity indicator, for example 54 − 6 = 48,
    ''' but never below 2. The up-down limits are then re-synced to the new totals.
    ''' </summary>
    Private Sub cbQtyShelves_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbQtyShelves.SelectedIndexChanged
        If Not String.IsNullOrEmpty(cbQtyShelves.Text) Then
            Dim theTotalDrives As Integer = getTotalDrives()
            Dim enableBCV As Boolean = IsMirroringSelected()
            gcTotalDrives.NumericIndicators("Indicator1").Value = theTotalDrives
            If enableBCV Then
                gcTotalMirrorDrives.NumericIndicators("Indicator1").Value = gcTotalDrives.NumericIndicators("Indicator1").Value / 2
                gcSubTotalDrives.NumericIndicators("Indicator1").Value = gcTotalDrives.NumericIndicators("Indicator1").Value / 2
            Else
                gcTotalMirrorDrives.NumericIndicators("Indicator1").Value = 0
                gcSubTotalDrives.NumericIndicators("Indicator1").Value = 0
            End If
            Dim theTotalNumberOfDrivesA As Integer = theTotalDrives - gcTotalParityDrives.NumericIndicators("Indicator1").Value

            Dim hotSparesGauge As LinearGauge = gcLinearHotSpares.LinearGauges("Default")
            Dim hotSparesScale As ScaleBase = hotSparesGauge.Scales("Default")
            hotSparesScale.Maximum = Math.Max(theTotalNumberOfDrivesA, 2)

            SyncNumericUpDownControlLimits()
        End If
        Recalculate()
    End Sub

    Private Sub gcKnobPctSnapShotReserve_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcKnobPctSnapShotReserve.MouseMove
        ' Mouse moves without a change in the knob value do not trigger recalculation; only a
        ' changed value does.
        Dim oldValue As Double = nUpDnPctSnapShotReserve.Value
        ' Negative knob readings are stored as 0.
        If gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value > 0 Then
            nUpDnPctSnapShotReserve.Value = gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value
        Else
            nUpDnPctSnapShotReserve.Value = 0
        End If
        If oldValue <> nUpDnPctSnapShotReserve.Value Then
            Recalculate()
        End If
    End Sub

    Private Sub clDefaultSnapshotReserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clDefaultSnapshotReserve.Click
        'Date: 5/31/2013
        'Default value of 20% for snapshot drive space reservation specified by Galdalor is given as percentage (20).
        'Whereas, other internal programming code working with it treats it as decimal (0.2).
        gcKnobPctSnapShotReserve.CircularGauges("Default").Knobs("Default").Value = PublicDefaultPctSnapShotReserve
        ' Knob and up-down are set to the same default so they cannot disagree, and the refresh
        ' redraws the knob immediately.
        nUpDnPctSnapShotReserve.Value = PublicDefaultPctSnapShotReserve
        gcKnobPctSnapShotReserve.Refresh()
        nUpDnPctSnapShotReserve.Focus()
        Recalculate()
    End Sub

    ''' <summary>
    ''' Keeps the hot-spare up-down and the total hot-spares indicator equal to the gauge pointer,
    ''' with negatives stored as 0. Recalculation runs if either value actually moved.
    ''' </summary>
    Private Sub gcLinearHotSpares_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcLinearHotSpares.MouseMove
        Dim oldValueNUD As Double = nUpDnHotSpares.Value
        Dim oldValueHs As Double = gcTotalHotSpares.NumericIndicators("Indicator1").Value
        If gcLinearHotSpares.LinearGauges("Default").Pointers("Default").Value > 0 Then
            nUpDnHotSpares.Value = gcLinearHotSpares.LinearGauges("Default").Pointers("Default").Value
            gcTotalHotSpares.NumericIndicators("Indicator1").Value = gcLinearHotSpares.LinearGauges("Default").Pointers("Default").Value
        Else
            nUpDnHotSpares.Value = 0
            gcTotalHotSpares.NumericIndicators("Indicator1").Value = 0
        End If

        If oldValueNUD <> nUpDnHotSpares.Value Or oldValueHs <> gcTotalHotSpares.NumericIndicators("Indicator1").Value Then
            gcLinearHotSpares.Refresh()
            Recalculate()
        End If
    End Sub

    ''' <summary>
    ''' Routes the pointer value through setDrivesPerRaidGroup. A real change marks the size as
    ''' user-specified, which stops updateRaidGroupSize from later overwriting it.
    ''' </summary>
    Private Sub gcLinearDrivesPerRAIDGroup_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcLinearDrivesPerRAIDGroup.MouseMove
        Dim oldValue As Double = nUpDnDrivesPerRAIDGroup.Value

        If gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Pointers("Default").Value > 0 Then
            setDrivesPerRaidGroup(gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Pointers("Default").Value)
        Else
            setDrivesPerRaidGroup(0)
        End If
        If oldValue <> nUpDnDrivesPerRAIDGroup.Value Then
            gcLinearDrivesPerRAIDGroup.Refresh()
            nUpDnDrivesPerRAIDGroupUserSpecd = True
            Recalculate()
        End If
    End Sub

    ''' <summary>
    ''' Clamps to the up-down's current bounds; with bounds 3 to 28, a request of 30 returns 28 and
    ''' 2 returns 3. Because the bounds are read on each call, they follow whatever
    ''' SyncNumericUpDownControlLimits last set.
    ''' </summary>
    Private Function getValidDrivesPerRaid(ByVal drives As Integer) As Integer
        Dim DRIVES_PER_RG_MIN As Object = nUpDnDrivesPerRAIDGroup.Minimum
        Dim DRIVES_PER_RG_MAX As Object = nUpDnDrivesPerRAIDGroup.Maximum
        If drives < DRIVES_PER_RG_MIN Then
            Return DRIVES_PER_RG_MIN
        ElseIf drives > DRIVES_PER_RG_MAX Then
            Return DRIVES_PER_RG_MAX
        Else
            Return drives
        End If
    End Function

#End Region 'React to ComboBox/NumericUpDown Selection Changed

End Class
