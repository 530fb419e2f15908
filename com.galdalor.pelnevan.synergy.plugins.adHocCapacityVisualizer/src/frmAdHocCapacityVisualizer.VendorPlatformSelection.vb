Imports Dundas.Gauges.WinControl

Imports com.galdalor.pelnevan.synergy.common.modCommon
Imports com.galdalor.pelnevan.synergy.common.modSelectedState
Imports com.galdalor.pelnevan.synergy.common.modDynamicMenuSupport
Imports com.galdalor.pelnevan.synergy.common.modXmlUtil
Imports com.galdalor.pelnevan.synergy.database.modXmlSynergy
Imports com.galdalor.pelnevan.synergy.database

Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.dbapi20

Imports System.Xml

Partial Public Class frmAdHocCapacityVisualizer
    Inherits SynergyForm

    ' The DM API base class

    ' Used to switch tabs in the Disks per RAID Group "tab-less" tab control depending on whether Fibre Channel
    ' snapshot mirroring should be enabled.

    '-------------------------------------------------------------------------
    ' Procedure:    populateVendorsDmb
    ' Description:  Selects all vendors from the vendor table and loads them into the combo box.
    '-------------------------------------------------------------------------
    Private Sub populateVendorsDmb()
        ' Each vendor row is listed only if isVendorValid finds a complete OS release, platform
        ' and drive chain for it and its Name differs from the one excluded literal. After the
        ' loop the last added item is selected, which raises cbVendor_SelectedIndexChanged and
        ' starts the OS, platform and drive refill.
        Dim row As DM.VendorRow

        ' select all vendors from vendor table
        For Each row In db.Vendor.Rows

            ' add this vendor to the list if it is valid
            If isVendorValid(row) And row.Name <> "EMC" Then
                ' add this vendor to the vendor drop-down
                cbVendor.Items.Add(New SynergyDataManagerItem(row, row.Name))
            End If
        Next

        ' if one or more vendor are found then
        If cbVendor.Items.Count > 0 Then
            ' select default vendor
            cbVendor.SelectedIndex = (cbVendor.Items.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Copies each gauge scale's limits into its companion up/down control so both accept the same
    ''' range. NumericUpDown clamps its Value into the new range, so a value outside the gauge scale
    ''' is pulled to the nearest limit when this runs.
    ''' </summary>
    Private Sub SyncNumericUpDownControlLimits()
        '
        ' Hot Spares
        ' ----------
        ' Set the Hot Spares code bench drive minimum and maximum values to the same 
        ' min/max values contain within the Hot Spares tab linear gauge. (For those 
        ' trying to read the code below, it is taking the vale from the scale objects 
        ' and applying it to the numeric up down control, so that scroll bars (which by
        ' the way don't work well) and the up/down buttons (arrows) can be used to set 
        ' the value of the Hot Spares code bench drive/tab.
        '
        nUpDnHotSpares.Minimum = gcLinearHotSpares.LinearGauges("Default").Scales("Default").Minimum
        ' Reads the gauge scale "Default" of gauge "Default", so both names must exist in the
        ' designer setup or the lookup fails.
        nUpDnHotSpares.Maximum = gcLinearHotSpares.LinearGauges("Default").Scales("Default").Maximum

        '
        ' Drives Per RAID Group
        ' ---------------------
        ' Set the number of Drives per RAID code bench drive minimum and maximum values 
        ' to the same min/max values contain within the Drives Per RAID tab linear gauge. 
        ' (For those trying to read the code below, it is taking the vale from the scale 
        ' objects and applying it to the numeric up down control, so that scroll bars 
        ' (which by the way don't work well) and the up/down buttons (arrows) can be 
        ' used to set the value of the Drives Per RAID tab.
        '
        nUpDnDrivesPerRAIDGroup.Minimum = gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Minimum
        ' setDrivesPerRaidGroupRange later changes this same pair together and in a safe order, so
        ' after this sync the two controls stay in step.
        nUpDnDrivesPerRAIDGroup.Maximum = gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Maximum

        '
        ' Snapshot
        ' --------
        ' Set the snapshot percent code bench drive minimum and maximum values 
        ' to the same min/max values contain within the snapshot percentage tab gauge. 
        ' (For those trying to read the code below, it is taking the vale from the scale 
        ' objects and applying it to the numeric up down control, so that scroll bars 
        ' (which by the way don't work well) and the up/down buttons (arrows) can be 
        ' used to set the value of the Snapshot Percentage Reserve.
        '
        nUpDnPctSnapShotReserve.Minimum = gcKnobPctSnapShotReserve.CircularGauges("Default").Scales("Default").Minimum
        ' The snapshot reserve control follows the circular knob gauge, not a linear gauge, so its
        ' limits come from CircularGauges.
        nUpDnPctSnapShotReserve.Maximum = gcKnobPctSnapShotReserve.CircularGauges("Default").Scales("Default").Maximum
    End Sub

    ''' <summary>
    ''' Changes the RAID group range on both the up/down control and the gauge scale, ordering the
    ''' writes so the minimum never passes the current maximum. Example: scale 2..16, new range
    ''' 3..8: 3 &lt; 16, so the minimum goes first, then the maximum. New range 20..28: 20 is not
    ''' below 16, so the maximum is raised to 28 before the minimum becomes 20. Callers must pass
    ''' min &lt;= max, because the order only guards against the current maximum.
    ''' </summary>
    Private Sub setDrivesPerRaidGroupRange(ByVal min As Integer, ByVal max As Integer)

        ' specify the new scale values
        If min < gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Maximum Then

            ' set the minimum before the maximum if the new minimum value is less than
            ' the current gauge maximum in order to avoid exceptions
            nUpDnDrivesPerRAIDGroup.Minimum = min
            ' The up/down control is written before the gauge on both branches, so the control's
            ' own range adjustment happens first.
            gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Minimum = min

            nUpDnDrivesPerRAIDGroup.Maximum = max
            gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Maximum = max

        Else
            ' set the maximum before the minimum if the new maximum value is more than
            ' the current gauge maximum in order to avoid exceptions
            nUpDnDrivesPerRAIDGroup.Maximum = max
            ' Raising the maximum first leaves room for a minimum at or above the old maximum.
            gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Maximum = max

            nUpDnDrivesPerRAIDGroup.Minimum = min
            gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Scales("Default").Minimum = min

        End If

    End Sub

    ''' <summary>
    ''' Clamps d into the up/down range and writes it to both the control and the gauge pointer, so
    ''' they show the same number. Example: range 3..28 and d = 40 gives 28, and d = 1 gives 3. Set
    ''' the range with setDrivesPerRaidGroupRange first, because the clamp uses the current Minimum
    ''' and Maximum.
    ''' </summary>
    Private Sub setDrivesPerRaidGroup(ByVal d As Integer)

        ' specify the new scale values, limited to the range of the numeric up/down control
        If d < nUpDnDrivesPerRAIDGroup.Minimum Then
            ' Integer d is taken from the Decimal Minimum through an implicit narrowing
            ' conversion.
            d = nUpDnDrivesPerRAIDGroup.Minimum
        ElseIf d > nUpDnDrivesPerRAIDGroup.Maximum Then
            d = nUpDnDrivesPerRAIDGroup.Maximum
        End If
        ' Assigning Value raises the control's ValueChanged event when the value differs, so any
        ' handler bound to it runs here.
        nUpDnDrivesPerRAIDGroup.Value = d
        ' The pointer is set directly as well, so the gauge shows the value even when the event
        ' does not fire.
        gcLinearDrivesPerRAIDGroup.LinearGauges("Default").Pointers("Default").Value = d

    End Sub

    ''' <summary>
    ''' Selects text from position 0 for as many characters as the control's ToString result is
    ''' long.
    ''' </summary>
    Private Sub NumericUpDownContentsSelect(ByRef objNumericUpDown As NumericUpDown)
        ' The following statement highlights the entire text of the Numeric Up/Down control
        ' when it gets focus, the left arrow key is pressed (except when at the beginning 
        ' of the text), the right arrow key is pressed (other than when at the end of the 
        ' text), or the mouse selects it, so that the text is reflected back into the gauge
        ' linear pointer.
        objNumericUpDown.Select(0, objNumericUpDown.ToString.Length)
    End Sub

    ''' <summary>
    ''' Sets the snapshot tab index and the visibility of the snapshot-reserve, copy (BCV), subtotal
    ''' and mirror-total widgets for the chosen vendor. It then rebuilds the RAID types and the OS
    ''' list. Vendors outside the two cases leave the tab index and visibility as the previous
    ''' vendor left them.
    ''' </summary>
    Private Sub cbVendor_SelectedIndexChanged( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cbVendor.SelectedIndexChanged

        ' Matches on the combo's display text, so these literals must equal the vendor names shown
        ' in cbVendor.
        Select Case cbVendor.Text
            Case "EMC"
                ' Indicate that the vendor tab on the snapshot mirror tab control is 
                ' to be selected.
                intSnapshotMirroringEnabledTabNdx = 1

                ' Select the vendor tab based on whether snapshot mirroring is enabled.
                tcSnapshotMirroring.SelectedIndex = intSnapshotMirroringEnabledTabNdx

                ' Show the Enable BCV checkbox and label.
                cbEnableBCV.Visible = True
                ' Both vendor branches clear cbEnableBCV, so IsMirroringSelected never sees a copy
                ' setting left over from a previous vendor.
                lblEnableBCVLine1.Visible = True

                ' Set the Enable BCV checkbox value to False if disabled.  Also, set 
                ' the code bench checkbox value to False (Unchecked).
                cbEnableBCV.Checked = False

                ' Hide the Percent Snapshot Reserve text box, label, gauges, etc...
                nUpDnPctSnapShotReserve.Visible = False
                ' The percent-reserve link, label, knob and default link are hidden together so
                ' none of them is left on screen without its value.
                clPctSnapshotReserve.Visible = False
                lblPctSnapShotReserve.Visible = False
                gcKnobPctSnapShotReserve.Visible = False
                clDefaultSnapshotReserve.Visible = False

                ' Hide the New Total Drives text box, label, gauges, etc...
                lblTotalMirrorDrives.Visible = False
                gcTotalMirrorDrives.Visible = False

                ' Hide the Subtotal Drives text box, label, gauges, etc...
                lblSubTotalDrives.Visible = False
                gcSubTotalDrives.Visible = False

                ' Hide the panel that separates the Subtotal Drives from the 
                ' Mirror Drives
                pnlMirrorSeparator.Visible = False

            ' This branch reverses the reserve visibility of the first case. The mirror totals,
            ' subtotal and separator stay hidden in both branches.
            Case "GaldaLor"
                ' Indicate that the GaldaLor tab on the snapshot mirror tab control is to be selected.
                intSnapshotMirroringEnabledTabNdx = 0

                ' Select the Snapshot Mirroring Percent Enabled Tab (0) on tab control
                tcSnapshotMirroring.SelectedIndex = intSnapshotMirroringEnabledTabNdx

                ' The copy checkbox and its label are hidden for this vendor, and the next
                ' statement still clears the checkbox.
                cbEnableBCV.Visible = False
                lblEnableBCVLine1.Visible = False

                ' Set the Enable BCV checkbox value to False if disabled.  Also, set 
                ' the code bench checkbox value to False (Unchecked).
                cbEnableBCV.Checked = False

                ' Show the Percent Snapshot Reserve text box, label, gauges (knob), etc...
                nUpDnPctSnapShotReserve.Visible = True
                ' These controls are shown as one group with nUpDnPctSnapShotReserve above.
                clPctSnapshotReserve.Visible = True
                lblPctSnapShotReserve.Visible = True
                gcKnobPctSnapShotReserve.Visible = True
                clDefaultSnapshotReserve.Visible = True

                ' Hide the New Total Drives text box, label, gauges, etc...
                lblTotalMirrorDrives.Visible = False
                gcTotalMirrorDrives.Visible = False

                ' Make sure the Subtotal Drives Label and Gauge are turned 
                ' back off.
                ' Make sure the panel that separates the Subtotal Drives from the 
                ' Mirror Drives is turned back off.
                lblSubTotalDrives.Visible = False
                ' Subtotal and separator are hidden again in case an earlier step made them
                ' visible.
                gcSubTotalDrives.Visible = False
                pnlMirrorSeparator.Visible = False
            Case Else
        End Select

        ' RAID types are refreshed before the OS cascade, so the downstream handlers read a RAID
        ' list that belongs to the new vendor.
        PopulateRaidTypes()

        ' create op sys list specific to this vendor
        populateOperatingSystems()
    End Sub

    ''' <summary>
    ''' Returns True as soon as one release under the vendor passes isOperatingSystemValid. That
    ''' check goes down to platforms and drives, so a vendor counts as valid only if at least one
    ''' drive somewhere under it has MaxDrives &gt; 0. A null vendor or one with no releases gives
    ''' False.
    ''' </summary>
    Private Function isVendorValid( _
            ByRef vendor As DM.VendorRow) _
            As Boolean

        Dim operatingSystems As Dictionary(Of String, DM.OperatingSystemReleaseRow)

        ' Verify all necessary attributes are present
        If Nothing Is vendor Then
            Return False
        End If

        ' Verify vendor contains operating system releases
        operatingSystems = vendor.OperatingSystemReleases
        ' A vendor whose release dictionary is empty is rejected without checking platforms.
        If operatingSystems Is Nothing Or operatingSystems.Count < 1 Then
            Return False
        End If

        ' Verify at least one operating system is configured to be compatible
        For Each operatingSystem In operatingSystems.Values
            ' Stops at the first valid release, so the cost depends on how early one is found.
            If isOperatingSystemValid(operatingSystem) Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Same pattern one level down: a release is valid when any of its bound platforms passes
    ''' isPlatformValid. A null release or an empty platform dictionary gives False.
    ''' </summary>
    Private Function isOperatingSystemValid( _
            ByRef operatingSystem As DM.OperatingSystemReleaseRow) _
            As Boolean

        Dim platforms As Dictionary(Of String, DM.BoundPlatformOSRow)

        ' Verify all necessary attributes are present
        If Nothing Is operatingSystem Then
            Return False
        End If

        ' Verify operating system contains platforms
        platforms = operatingSystem.Platforms
        ' A release with zero bound platforms is rejected here.
        If platforms Is Nothing Or platforms.Count < 1 Then
            Return False
        End If

        ' Verify at least one platform is configured to be compatible
        For Each platform In platforms.Values
            If isPlatformValid(platform) Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Checks the platform before its drives. A null MaxDriveCount, or one below 1, rejects the
    ''' platform even if its drives have room. Example: MaxDriveCount = 0 gives False, and
    ''' MaxDriveCount = 240 with one drive row of MaxDrives 48 gives True.
    ''' </summary>
    Private Function isPlatformValid( _
            ByRef platform As DM.BoundPlatformOSRow) _
            As Boolean

        ' Verify all necessary attributes are present
        If Nothing Is platform Then
            Return False
        End If
        ' Reading MaxDriveCount on a null column would fail, so the Is...Null test must come
        ' first.
        If Not platform.IsMaxDriveCountNull Then
            If platform.MaxDriveCount < 1 Then
                Return False
            End If
        Else
            Return False
        End If

        ' Verify at least one drive is configured to be compatible
        Dim oBPOD As Array = platform.GetBoundPlatformOSDriveRows()
        For Each drive As DM.BoundPlatformOSDriveRow In oBPOD
            If isDriveValid(drive) Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' A drive row is usable only when MaxDrives is positive. Zero or negative hides it from every
    ''' list built in this file.
    ''' </summary>
    Private Function isDriveValid(ByRef drive As DM.BoundPlatformOSDriveRow) As Boolean

        Dim oBSDR As Integer = drive.MaxDrives

        If oBSDR > 0 Then
            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Fills the OS list from XML nodes instead of the data model. An OS node is listed once if any
    ''' disk drive node under its platforms has a maximum drive count above zero. The inner Exit For
    ''' leaves only the drive loop, so the outer loop goes on to the next OS node. Unlike the data
    ''' model path, the OS is not checked against the platform's own limit.
    ''' </summary>
    Private Sub populateOperatingSystemsXml()

        ' clear op sys entries
        cbOperatingSystem.Items.Clear()

        ' get selected vendor node
        Dim vendorNode As XmlNode = GetSelectedXmlNode(cbVendor)
        ' No selected vendor node leaves the OS combo empty after the Clear above.
        If Nothing Is vendorNode Then
            Exit Sub
        End If

        ' get operating system nodes
        Dim operatingSystemNodes As XmlNodeList = modXmlSynergy.GetVendorOperatingSystems(vendorNode)
        ' A null node list also leaves the OS combo empty.
        If Nothing Is operatingSystemNodes Then
            Exit Sub
        End If

        ' create temp sorted list to add items to
        Dim synergyDataItems As List(Of Object) = New List(Of Object)

        ' for each operating system find the first platform that supports available drives
        For Each operatingSystemNode As XmlNode In operatingSystemNodes

            ' get platform drive nodes
            Dim platformNodes As XmlNodeList = operatingSystemNode.SelectNodes( _
                "nodeHardwareRoot/nodePlatformRoot/nodePlatform/nodePlatformDiskDrivesRoot/nodeDiskDrive")

            ' for each platform drive
            For Each platformNode As XmlNode In platformNodes

                ' get max disk drives value for this platform
                Dim maximumDiskDrives As Integer = GetDriveSpecIntValue(platformNode, "nodeMaximumDiskDrivesforthisPlatform", 0)

                ' if value is non-zero then
                If maximumDiskDrives > 0 Then

                    ' add this op sys to the list
                    synergyDataItems.Add(New SortedSynergyDataItem(operatingSystemNode, Nothing))

                    ' we have determined this op sys has a supported platform so... on to the next op sys
                    Exit For

                End If
            Next
        Next

        ' sort items
        synergyDataItems.Sort()

        ' add sorted items to the op sys drop-down
        cbOperatingSystem.Sorted = False
        ' Sorted is switched off first so the combo keeps the order from synergyDataItems.Sort,
        ' which relies on the items' own comparison.
        cbOperatingSystem.Items.AddRange(synergyDataItems.ToArray)

    End Sub

    ''' <summary>
    ''' Rebuilds the OS combo from the selected vendor's releases, keeping only releases that
    ''' isOperatingSystemValid accepts. Each item's display text joins the family name and version
    ''' with one space, e.g. family "OS" and version "8.1" give "OS 8.1". The list is sorted before
    ''' insertion and Sorted is turned off, so the combo shows the items in the order Sort produced.
    ''' </summary>
    Private Sub populateOperatingSystemsDmb()

        ' clear operating system entries
        cbOperatingSystem.Items.Clear()

        ' get selected vendor
        Dim vendor As DM.VendorRow = getSelectedVendor()
        ' No selected vendor leaves the combo empty, and the caller then runs the downstream
        ' handler directly.
        If Nothing Is vendor Then
            Exit Sub
        End If

        ' get compatible operating system releases
        Dim operatingSystems As Dictionary(Of String, DM.OperatingSystemReleaseRow) = _
            vendor.OperatingSystemReleases
        ' A vendor without releases also leaves an empty OS list.
        If operatingSystems Is Nothing Or operatingSystems.Count < 1 Then
            Exit Sub
        End If

        ' create temp sorted list to add items to
        Dim synergyDataItems As List(Of Object) = New List(Of Object)

        ' for each operating system release
        For Each operatingSystem As DM.OperatingSystemReleaseRow In _
            operatingSystems.Values

            ' if operating system release contains one or more platforms with 
            ' available drives then
            If isOperatingSystemValid(operatingSystem) Then

                ' create operating system release display name
                Dim operatingSystemName As String = _
                    operatingSystem.OperatingSystemFamilyRow.Name & _
                    " " & _
                    operatingSystem.Version

                ' add the operating system release to the list
                synergyDataItems.Add(New SynergyDataManagerItem(operatingSystem, operatingSystemName))

            End If
        Next

        ' sort items
        synergyDataItems.Sort()

        ' add sorted items to the operating system drop-down
        cbOperatingSystem.Sorted = False
        ' AddRange does not change the selection, so populateOperatingSystems has to pick an index
        ' afterwards.
        cbOperatingSystem.Items.AddRange(synergyDataItems.ToArray)

    End Sub

    ''' <summary>
    ''' Refills the OS list, then drives the cascade. Selecting index 0 raises SelectedIndexChanged
    ''' because Items.Clear has reset the index to -1. With an empty list the handler is called
    ''' directly so the platform and drive lists are cleared too, instead of keeping entries from
    ''' the previous vendor.
    ''' </summary>
    Private Sub populateOperatingSystems()

        ' The data model builder is used here, not populateOperatingSystemsXml.
        populateOperatingSystemsDmb()

        ' if available then
        If cbOperatingSystem.Items.Count > 0 Then

            ' select the first op sys
            cbOperatingSystem.SelectedIndex = 0

            ' NOT ELSE!
        Else

            ' perform downstream processing now
            cbOperatingSystem_SelectedIndexChanged(cbOperatingSystem, Nothing)
        End If


        ' set the initial focus on the Vendor Combo Box
        cbVendor.Focus()
    End Sub

    ''' <summary>
    ''' XML variant of the OS change handler. It lists every platform node that has at least one
    ''' drive node with a positive maximum, and tries to reselect the platform whose text matches
    ''' the previous selection. The text is captured before Items.Clear, because clearing drops the
    ''' selected item. Without a match the first platform is selected, and with no platforms the
    ''' platform handler is called directly.
    ''' </summary>
    Private Sub cbOperatingSystem_SelectedIndexChangedXml( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs)

        ' get the object for the currently selected platform
        Dim platformItem As SynergyDataItem = CType(cbPlatform.SelectedItem, SynergyDataItem)

        ' assume the currently displayed platform will not be found in the new operating system
        Dim selectedPlatformText As String = Nothing
        ' -1 means "no match found", and the selection fallback below relies on it.
        Dim selectedPlatformIndex As Integer = -1
        If Not platformItem Is Nothing Then

            ' perform two-phase selection; first, store the selected value
            ' from the previous platform drop-down
            selectedPlatformText = platformItem.ToString()

        End If

        ' remove all platform entries
        cbPlatform.Items.Clear()

        ' get selected operating system node
        Dim operatingSystemNode As XmlNode = GetSelectedXmlNode(cbOperatingSystem)
        ' A null OS node leaves the platform list empty, so the final Else calls the platform
        ' handler to clear the drive list.
        If Not Nothing Is operatingSystemNode Then

            ' get platform nodes
            Dim platformNodes As XmlNodeList = modXmlSynergy.GetOperatingSystemPlatforms(operatingSystemNode)
            If Not Nothing Is platformNodes Then

                ' for each platform
                For Each node As XmlNode In platformNodes

                    ' Each platform node is added at most once, because both branches below exit
                    ' the drive loop after the first qualifying drive.
                    Dim diskDriveNodes As XmlNodeList = modXmlSynergy.GetPlatformDiskDrives(node)

                    ' for each disk drive node
                    For Each diskDriveNode As XmlNode In diskDriveNodes

                        ' get max disk drives value for this platform
                        Dim maximumDiskDrives As Integer = GetDriveSpecIntValue(diskDriveNode, "nodeMaximumDiskDrivesforthisPlatform", 0)

                        ' if value is non-zero then
                        If maximumDiskDrives > 0 Then

                            ' create new platform display text
                            Dim itm As SynergyDataItem = New SynergyDataItem(node, Nothing)
                            ' Items.Add returns the new index boxed as Object, so it is converted
                            ' back to Int32 when a match is found.
                            Dim i As Object = cbPlatform.Items.Add(itm)
                            ' Both branches end with Exit For, so the only difference is whether
                            ' the index of a matching item is recorded.
                            If selectedPlatformText Is Nothing Then

                                ' if no selected platform text specified then no further action is 
                                ' required by this loop (we just keep adding the first valid platform 
                                ' until we run out of new platforms to add)
                                Exit For

                            ElseIf itm.ToString = selectedPlatformText Then

                                ' perform two-phase selection; next, select the value that has the
                                ' same value as the platform drop-down value that was previously
                                ' selected
                                selectedPlatformIndex = CType(i, Int32)
                                ' NOT ELSE

                            End If

                            ' we have found a drive so... on to the next platform
                            Exit For

                        End If
                    Next
                Next
            End If
        End If

        ' if specific platform was selected then
        If selectedPlatformIndex >= 0 Then

            ' try to select the platform
            cbPlatform.SelectedIndex = selectedPlatformIndex

            ' if available then
        ElseIf cbPlatform.Items.Count > 0 Then

            ' select the first platform
            cbPlatform.SelectedIndex = 0

        Else

            ' perform downstream processing now
            cbPlatform_SelectedIndexChanged(cbPlatform, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the platform list for the selected OS release from the data model. A platform is
    ''' listed once, under its model name, if any of its drive rows has MaxDrives &gt; 0. The
    ''' previous selection's text is captured before clearing and searched for with FindString,
    ''' which matches the first item whose text starts with that string, case-insensitively. Without
    ''' a match the first item is selected.
    ''' </summary>
    Private Sub cbOperatingSystem_SelectedIndexChangedDmb( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        ' get the selected platform
        Dim platform As DM.BoundPlatformOSRow = getSelectedPlatform()

        ' assume the currently displayed platform will not be found in the new operating system
        Dim selectedPlatformText As String = Nothing
        ' Stays -1 when the OS is missing or FindString returns no match, and the code below then
        ' falls back to the first item.
        Dim selectedPlatformIndex As Integer = -1
        If Not platform Is Nothing Then

            ' perform two-phase selection; first, store the selected value
            ' from the previous platform drop-down
            selectedPlatformText = platform.ToString()

        End If

        ' remove all platform entries
        cbPlatform.Items.Clear()

        ' get the selected operating system
        Dim operatingSystem As DM.OperatingSystemReleaseRow = _
            getSelectedOperatingSystemRelease()
        ' Without a selected OS release the platform list stays empty and no index is set.
        If Not Nothing Is operatingSystem Then

            ' create temp sorted list to add items to
            Dim synergyDataItems As List(Of Object) = New List(Of Object)

            ' get compatible platforms
            Dim platforms As Dictionary(Of String, DM.BoundPlatformOSRow) = _
                operatingSystem.Platforms
            ' Platforms whose drive rows all have MaxDrives <= 0 are left out. Unlike
            ' isPlatformValid, MaxDriveCount is not checked here.
            If Not platforms Is Nothing And platforms.Count > 0 Then

                ' for each platform release
                For Each platformItem As DM.BoundPlatformOSRow In _
                    platforms.Values

                    ' if platform contains one or more drives with available slots then
                    Dim drives As Array = platformItem.GetBoundPlatformOSDriveRows()
                    For Each drive As DM.BoundPlatformOSDriveRow In drives

                        ' get max disk drives value for this platform
                        Dim maximumDiskDrives As Integer = drive.MaxDrives
                        If maximumDiskDrives > 0 Then

                            ' add the platform to the list
                            Dim item As New SynergyDataManagerPlatform(platformItem, platformItem.PlatformModelRow.Name)
                            synergyDataItems.Add(item)

                            ' we have found a drive so... on to the next platform
                            Exit For

                        End If
                    Next
                Next
            End If

            ' sort items
            synergyDataItems.Sort()

            ' add sorted items to the platform drop-down
            cbPlatform.Sorted = False
            ' Sorted is turned off above so the combo keeps this sorted order.
            cbPlatform.Items.AddRange(synergyDataItems.ToArray)

            ' if specific platform was selected then
            If Not selectedPlatformText Is Nothing Then

                ' search for it
                selectedPlatformIndex = cbPlatform.FindString(selectedPlatformText)

                ' NOT ELSE!
            End If
        End If

        ' if we found the specific platform to be selected then
        If selectedPlatformIndex >= 0 Then

            ' try to select the platform
            cbPlatform.SelectedIndex = selectedPlatformIndex

            ' if case we didn't find the specific platform to be selected then
        ElseIf cbPlatform.Items.Count > 0 Then

            ' select the first platform
            cbPlatform.SelectedIndex = 0

        End If

        ' Called unconditionally, so the drive list is rebuilt even when the platform list is
        ' empty and no SelectedIndex change raised the event. When an index was set, the platform
        ' handler runs both from the event and from this call.
        cbPlatform_SelectedIndexChanged(cbPlatform, Nothing)
    End Sub

    ''' <summary>
    ''' The event entry point always delegates to the data model variant.
    ''' </summary>
    Private Sub cbOperatingSystem_SelectedIndexChanged( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cbOperatingSystem.SelectedIndexChanged

        cbOperatingSystem_SelectedIndexChangedDmb(sender, e)

    End Sub

    ''' <summary>
    ''' XML variant of the platform change handler. It lists every drive node with a positive
    ''' maximum, using a composed name, and reselects the one whose composed text equals the
    ''' previous selection. Text format example: name "D1", capacity "300", interface "SAS", RPM
    ''' "15" gives "D1 (300GB SAS, 15k)". Because matching is on the whole composed text, a change
    ''' in any of these four specs loses the previous selection.
    ''' </summary>
    Private Sub cbPlatform_SelectedIndexChangedXml( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs)

        ' get the object for the currently selected disk drive
        Dim diskDriveItem As SynergyDataItem = CType(cbDriveType.SelectedItem, SynergyDataItem)

        ' assume the currently displayed disk drive will be found in the new platform
        Dim selectedDiskDriveText As String = Nothing
        ' -1 falls through to selecting the first drive, or to calling the drive handler directly
        ' when the list is empty.
        Dim selectedDiskDriveIndex As Integer = -1
        If Not diskDriveItem Is Nothing Then

            ' perform two-phase selection; first, store the selected value
            ' from the previous disk drive drop-down
            selectedDiskDriveText = diskDriveItem.ToString()

        End If

        ' remove all drive entries
        cbDriveType.Items.Clear()

        ' get selected platform node
        Dim platformNode As XmlNode = GetSelectedXmlNode(cbPlatform)
        ' A null platform node leaves the drive list empty, which leads to the direct handler call
        ' below.
        If Not Nothing Is platformNode Then

            ' get platform drive nodes
            Dim diskDriveNodes As XmlNodeList = modXmlSynergy.GetPlatformDiskDrives(platformNode)
            If Not Nothing Is diskDriveNodes Then

                ' for each disk drive
                Dim textFormat As String = "{0} ({1}GB {2}, {3}k)"
                ' All qualifying drives are kept; there is no Exit For here, unlike the
                ' platform-level scan.
                For Each diskDriveNode As XmlNode In diskDriveNodes

                    ' get max disk drives value for this platform
                    Dim maximumDiskDrives As Integer = _
                        modXmlSynergy.GetDriveSpecIntValue(diskDriveNode, "nodeMaximumDiskDrivesforthisPlatform", 0)

                    ' if value is non-zero then
                    If maximumDiskDrives > 0 Then

                        ' create new disk drive display text
                        Dim name1 As String = modXmlUtil.Get_Child_Element_Text(diskDriveNode, "text", False)
                        ' New String(3) {} creates four elements, indexes 0 to 3, one for each
                        ' placeholder in textFormat.
                        Dim name2 As String() = New String(3) {}
                        name2(0) = name1
                        name2(1) = modXmlSynergy.GetDriveSpecValue(diskDriveNode, "nodeMarketingCapacity")
                        name2(2) = modXmlSynergy.GetDriveSpecValue(diskDriveNode, "nodeInterface")
                        name2(3) = modXmlSynergy.GetDriveSpecValue(diskDriveNode, "nodeRPM")
                        ' The String array is passed as the format arguments, so element n fills
                        ' placeholder {n}.
                        name1 = String.Format(textFormat, name2)
                        ' Items.Add returns the new index as Object, which is converted back to
                        ' Int32 on a match.
                        Dim i = cbDriveType.Items.Add(New SynergyDataItem(diskDriveNode, name1))

                        ' AndAlso stops the comparison when there was no previous selection.
                        If Not selectedDiskDriveText Is Nothing AndAlso name1 = selectedDiskDriveText Then

                            ' perform two-phase selection; next, select the value that has the
                            ' same value as the disk drive drop-down value that was previously
                            ' selected
                            selectedDiskDriveIndex = CType(i, Int32)

                            ' NOT ELSE
                        End If

                    End If

                Next
            End If
        End If

        ' if specific disk drive was selected then
        If selectedDiskDriveIndex >= 0 Then

            ' try to select the disk drive
            cbDriveType.SelectedIndex = selectedDiskDriveIndex

            ' if available then
        ElseIf cbDriveType.Items.Count > 0 Then

            ' select the first disk drive
            cbDriveType.SelectedIndex = 0

        Else

            ' perform downstream processing now
            cbDriveType_SelectedIndexChanged(cbDriveType, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Data model variant of the platform change handler. It refreshes shelf size, embedded drives
    ''' and the internal disks tab for the new platform, then lists the drive rows with MaxDrives
    ''' &gt; 0. The previous drive's text is searched for with FindString, falling back to the first
    ''' drive. The drive handler is then called directly, so the downstream steps always run.
    ''' </summary>
    Private Sub cbPlatform_SelectedIndexChangedDmb( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs)

        ' get the object for the currently selected drive
        Dim driveItem As SynergyDataManagerItem = CType(cbDriveType.SelectedItem, SynergyDataManagerItem)

        ' assume the currently displayed disk drive will be found in the new platform
        Dim selectedDriveText As String = Nothing
        ' Stays -1 when no platform is selected, so an empty drive list is left unselected.
        Dim selectedDriveIndex As Integer = -1
        If Not driveItem Is Nothing Then

            ' perform two-phase selection; first, store the selected value
            ' from the previous disk drive drop-down
            selectedDriveText = driveItem.ToString

        End If

        ' remove all drive entries
        cbDriveType.Items.Clear()

        ' get the selected platform
        Dim platform As DM.BoundPlatformOSRow = getSelectedPlatform()
        ' Without a selected platform, shelf size, embedded drives and the internal tab are left
        ' as they were; only the drive list is emptied.
        If Not Nothing Is platform Then

            ' Update the drives per shelf value based on the newly selected platform
            updateDrivesPerShelf()

            ' Get newly selected platform's drives
            Dim drives As List(Of Object) = updateEmbeddedDrives(platform)

            ' Based on how many drives have been embedded, enable or disable the internal disks tab
            updateEnableInternalDisksTab((drives.Count > 0))

            ' create temp sorted list to add items to
            Dim synergyDataItems As List(Of Object) = New List(Of Object)

            ' for each drive
            For Each drive As DM.BoundPlatformOSDriveRow In platform.GetBoundPlatformOSDriveRows()
                ' get max disk drives value for this platform
                Dim maximumDiskDrives As Integer = drive.MaxDrives
                ' Rows with MaxDrives <= 0 are omitted. The text comes from getDriveDisplayText on
                ' the drive's DriveRow, and FindString matches against that text.
                If maximumDiskDrives > 0 Then
                    ' if value is non-zero then add the drive to the list
                    synergyDataItems.Add(New SynergyDataManagerItem(drive, getDriveDisplayText(drive.DriveRow)))
                End If

            Next

            ' sort items
            synergyDataItems.Sort()

            ' add sorted items to the disk drive drop-down
            cbDriveType.Sorted = False
            ' Sorted is off so the combo keeps the order produced by synergyDataItems.Sort.
            cbDriveType.Items.AddRange(synergyDataItems.ToArray)

            ' if specific drive was selected then
            If Not selectedDriveText Is Nothing Then

                ' try to find the drive
                selectedDriveIndex = cbDriveType.FindString(selectedDriveText)

                ' NOT ELSE!
            End If
        End If

        ' if specific drive was selected then
        If selectedDriveIndex >= 0 Then

            ' try to select the drive
            cbDriveType.SelectedIndex = selectedDriveIndex

            ' if case we didn't find the specific drive to be selected then
            ' if available then
        ElseIf cbDriveType.Items.Count > 0 Then

            ' select the first drive
            cbDriveType.SelectedIndex = 0

        End If

        ' Runs even when no selection change raised the event, e.g. when the drive list ended up
        ' empty.
        cbDriveType_SelectedIndexChanged(cbDriveType, Nothing)

    End Sub

    Private Sub cbPlatform_SelectedIndexChanged( _
            ByVal sender As System.Object, _
            ByVal e As System.EventArgs) _
            Handles cbPlatform.SelectedIndexChanged

        ' The event entry point always delegates to the data model variant.
        cbPlatform_SelectedIndexChangedDmb(sender, e)

    End Sub

    ''' <summary>
    ''' XML shelf count: takes the smaller of the platform's and the selected drive's maximum drive
    ''' count and divides it by DrivesPerShelf. Example: platform 840, drive 672, 14 drives per
    ''' shelf: Min gives 672, and 672 / 14 = 48 is passed to RoundUp. With either node unselected
    ''' its count stays 0, so Min gives 0 drives.
    ''' </summary>
    Private Function GetMaximumShelvesXml() As Integer

        ' Get the maximum number of disk drives that can be added to the current
        ' platform model/storage system if any.
        Dim intTotalPlatformDrives As Integer = 0

        ' Get the maximum number of disk drives that can be added for the current 
        ' disk drive type (model) if any.
        Dim intTotalDriveTypeDrives As Integer = 0

        ' Get storage component (drive & platform) XML nodes.
        Dim platformNode As XmlNode = GetSelectedXmlNode(cbPlatform)
        ' Both nodes come from the current combo selections, so the result follows the platform
        ' and drive chosen there.
        Dim driveNode As XmlNode = GetSelectedXmlNode(cbDriveType)

        ' If a storage system has been selected then get the maximum number of
        ' disk drives available for that system.
        If Not platformNode Is Nothing Then
            ' The platform limit comes from a platform spec, while the drive limit below comes
            ' from a drive spec with the same element name.
            intTotalPlatformDrives = modXmlSynergy.GetPlatformSpecIntValue(platformNode, "nodeMaximumDiskDrivesforthisPlatform", 0)
        End If

        ' Get the maximum number of disk drives if any for the selected drive type.
        If Not driveNode Is Nothing Then
            intTotalDriveTypeDrives = modXmlSynergy.GetDriveSpecIntValue(driveNode, "nodeMaximumDiskDrivesforthisPlatform", 0)
        End If

        ' Store the lesser of the two.
        Dim maximumDrives As Integer = Math.Min(intTotalPlatformDrives, intTotalDriveTypeDrives)

        ' Pre-set the maximum number of shelves.
        Dim maximumShelves As Integer = 0

        ' Calc the maximum number of shelves based on the number of DrivesPerShelf
        ' remaining which, if non-zero, is set after each add drive event.  For 
        ' cases when the DrivesPerShelf remaining is zero, try to avoid division-
        ' by-zero condition.
        If DrivesPerShelf > 0 Then
            ' / in VB is floating-point division, so the fractional quotient, e.g. 100 / 14 =
            ' 7.14..., reaches RoundUp without being truncated.
            maximumShelves = RoundUp(maximumDrives / DrivesPerShelf)
        End If

        ' Return the maximum number of shelves.
        Return maximumShelves

    End Function

    ''' <summary>
    ''' Returns the shelf-drive row behind the internal drive selection, or Nothing when no internal
    ''' drive is selected.
    ''' </summary>
    Private Function getSelectedInternalDisk() As DM.BoundShelfDriveRow
        Dim internalDisk As DM.BoundShelfDriveRow = Nothing

        ' get the drive from the internal disk drop-down
        Dim InternalDiskItem As SynergyDataManagerItem = CType(cbInternalDriveType.SelectedItem, SynergyDataManagerItem)
        If Not InternalDiskItem Is Nothing Then

            ' get internal drive
            internalDisk = CType(InternalDiskItem.GetNode, DM.BoundShelfDriveRow)

        End If

        Return internalDisk
    End Function

    ''' <summary>
    ''' Counts internal disks as the DriveSlotCount of the shelf that holds the selected internal
    ''' drive. It returns 0 when no internal drive is selected or its node is Nothing. The platform
    ''' argument only chooses a branch that also returns 0.
    ''' </summary>
    Private Function GetPlatformInternalDisks( _
            ByVal platform As DM.BoundPlatformOSRow) _
            As Integer

        Dim total As Integer = 0

        Dim item As SynergyDataManagerItem = CType( _
            cbInternalDriveType.SelectedItem, SynergyDataManagerItem)

        If Not item Is Nothing Then
            ' The node is cast to a shelf-drive row, so items in cbInternalDriveType must wrap
            ' BoundShelfDriveRow objects.
            Dim shelfDrive As DM.BoundShelfDriveRow = CType(item.GetNode(), DM.BoundShelfDriveRow)
            If Not shelfDrive Is Nothing Then
                ' return the number of internal disks contained within the shelf of internal drives
                total = shelfDrive.ShelfRow.DriveSlotCount
            Else
                ' return the total number of internal drives selected 
                total = 0
            End If

        ElseIf Not platform Is Nothing Then
            total = 0
        End If

        Return total

    End Function

    ''' <summary>
    ''' Data model shelf count. Drive limit = Min(MaxDriveCount, MaxDrives, Floor(MaxRawCapacity_GB / drive
    ''' capacity)), minus the internal slots. Shelves = Floor(that / disks per shelf), capped by
    ''' MaxExtDiskShelves. A null column counts as unlimited (Integer.MaxValue), and a result still
    ''' at MaxValue becomes 0. Example: count 1008, raw 504000 GB, 1000 GB drive: Min(1008, 504) =
    ''' 504; minus 24 internal gives 480; 24 per shelf gives 20; a cap of 42 leaves 20.
    ''' </summary>
    Private Function GetMaximumShelvesDmb()

        ' The total number of disk drives that can be added to the current
        ' platform model/storage system if any (assume entirely unconstrained).
        Dim total As Integer = 0

        ' get the selected platform
        Dim platform As DM.BoundPlatformOSRow = getSelectedPlatform()
        ' Without a platform there is nothing to bound, so 0 is returned before any other lookup.
        If Nothing Is platform Then
            Return total
        End If

        ' get max number of disk drive shelves platform can support
        Dim maximumExternalDiskShelves As Integer = Integer.MaxValue
        ' A null external shelf limit stays Integer.MaxValue, so only the drive-based count can
        ' constrain the result.
        If Not platform.IsMaxExtDiskShelvesNull Then
            maximumExternalDiskShelves = platform.MaxExtDiskShelves
        End If

        ' Get the maximum number of internal drives, but set equal to 0 if no item is 
        ' selected or returned
        Dim internalDrivesSelected As Integer = GetPlatformInternalDisks(platform)


        ' get max number of drives handled by platform
        Dim maximumPlatformDiskDrives As Integer = Integer.MaxValue
        ' A null MaxDriveCount stays MaxValue, and with no drive selected the result then
        ' collapses to 0 below.
        If Not platform.IsMaxDriveCountNull Then
            maximumPlatformDiskDrives = platform.MaxDriveCount
        End If

        ' get the drive from the drive type drop-down
        Dim drive As DM.BoundPlatformOSDriveRow = getSelectedDrive()
        Dim maximumExternalDriveDiskDrives As Integer = Integer.MaxValue
        Dim maximumRawCapacityDiskDrives As Integer = Integer.MaxValue
        If Not drive Is Nothing Then

            ' get max number of drives of this type platform supports
            maximumExternalDriveDiskDrives = drive.MaxDrives

            ' Then, get max number of drives of this type the platform supports from a total 
            ' raw capacity perspective.  If we find a "NULL", just pretend as though the 
            ' value is wide open.
            If Not platform.IsMaxRawCapacity_GBNull Then
                ' Integer division result is floored: 504000 / 1000 = 504 drives. With no drive
                ' selected this limit stays MaxValue and only MaxDriveCount applies.
                maximumRawCapacityDiskDrives = Math.Floor(platform.MaxRawCapacity_GB / drive.DriveRow.MarketingCapacity_GB)
            End If

        End If

        ' Set maximumDrives equal to the minimum (lower number) of the platform, drive type and
        ' raw capacity limits.
        Dim maximumDrives As Integer = Math.Min(Math.Min(maximumPlatformDiskDrives, maximumExternalDriveDiskDrives), maximumRawCapacityDiskDrives)

        ' If we have not defined any drives that this platform can support then set 
        ' return value zero.
        If maximumDrives = Integer.MaxValue Then
            ' Both limits unknown means no drive count, and therefore zero shelves unless only the
            ' shelf cap remains.
            maximumDrives = 0
        Else
            ' Recalc maximum number of disk drives based on assumption the all the 
            ' internal disk drives would be configured (via the code bench) in the 
            ' drive configuration.
            maximumDrives = maximumDrives - internalDrivesSelected
        End If

        ' Pre-set the maximum number of shelves.
        Dim maximumExternalDriveShelves As Integer = Integer.MaxValue

        ' Get the number of disks per shelf from its drop-down.
        Dim item As SynergyDataManagerItem = CType(cbNumberOfDisksPerShelf.SelectedItem, SynergyDataManagerItem)
        If Not item Is Nothing Then
            ' The disks-per-shelf item wraps a plain integer, e.g. 24, not a data row.
            Dim Drive_Item As Integer = CType(item.GetNode(), Integer)

            ' Calc the maximum number of shelves based on the number of disks per shelf.
            ' For cases when the number of disks per shelf is zero, try to avoid division-
            ' by-zero condition.
            maximumExternalDriveShelves = IIf( _
                Drive_Item = 0, _
                0, _
                Math.Floor(maximumDrives / Drive_Item))

        End If

        ' Store the lesser of maximumExternalDiskShelves and maximumExternalDriveShelves.
        total = Math.Min(maximumExternalDiskShelves, maximumExternalDriveShelves)

        ' If we have not defined any shelves that this platform can support then set 
        ' return value zero.
        If total = Integer.MaxValue Then
            ' Reached only when there is neither a shelf limit nor a disks-per-shelf selection,
            ' i.e. nothing bounds the shelves.
            total = 0
        End If

        ' Return the maximum number of shelves.
        Return total

    End Function

    ''' <summary>
    ''' Runs the data model calculation only when disks-per-shelf options exist. Otherwise it
    ''' returns 0, which IsMirroringSelected treats as "mirroring off".
    ''' </summary>
    Private Function GetMaximumShelves() As Integer

        Dim total As Integer = 0

        ' only call dmb routine, which executes intensive api logic, if there are drives to select.
        ' this if stmt eliminates unnecessary api execution, e.g. at program startup
        If cbNumberOfDisksPerShelf.Items.Count > 0 Then
            total = GetMaximumShelvesDmb()
        End If

        Return total

    End Function

    ''' <summary>
    ''' Mirroring counts as selected only when more than one shelf fits. Then it depends on the
    ''' vendor: the copy (BCV) checkbox for the first vendor, or one of the two mirrored RAID type
    ''' strings for the second. Any other vendor text, or one shelf or fewer, gives False. Example:
    ''' 20 shelves with the RAID text equal to GALDALOR_RAID_DP_MIRROR gives True; the same text
    ''' with 1 shelf gives False.
    ''' </summary>
    Private Function IsMirroringSelected() As Boolean

        Dim mirroringSelected = False
        ' Calling this recalculates the shelf count from the current selections each time.
        Dim maximumShelves As Integer = GetMaximumShelves()

        ' If more than one shelf is allowed...
        If maximumShelves > 1 Then

            ' If the EMC vendor is selected...
            Select Case cbVendor.Text

                ' The vendor change handler clears this checkbox on every switch, so it reflects
                ' only what the user ticked for the current vendor.
                Case "EMC"

                    ' If the Enable BCV is checked then mirroring is enabled.
                    mirroringSelected = cbEnableBCV.Checked

                ' Plain RAID types without the mirror suffix leave this False even when many
                ' shelves fit.
                Case "GaldaLor"

                    ' Otherwise, if the GaldaLor vendor is selected, then 
                    ' if RAID-4 SAS mirror or RAID-DP SAS mirror is selected then 
                    ' mirroring is enabled.
                    mirroringSelected = (cbRAIDType.Text = GALDALOR_RAID_4_MIRROR) Or _
                        (cbRAIDType.Text = GALDALOR_RAID_DP_MIRROR)

            End Select

        End If

        ' Starts as False and changes only inside the vendor cases, so unknown vendors report no
        ' mirroring.
        Return mirroringSelected
    End Function

End Class
