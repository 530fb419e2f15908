Option Explicit On

Imports System.Xml
Imports Dundas.Gauges.WinControl
Imports com.galdalor.pelnevan.synergy.common.modXmlUtil
Imports com.galdalor.pelnevan.synergy.dbapi20
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.database
Imports com.galdalor.pelnevan.synergy.database.modXmlSynergy
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.synergyCommon

Partial Public Class frmCapacityWizard
    Inherits SynergyForm

    ''' <summary>
    ''' Returns the platform row behind the selected list entry, or Nothing when the list is empty
    ''' or nothing is selected. In the second case synGuiItem is Nothing, the GetNode call fails
    ''' inside the Try, and ret stays Nothing.
    ''' </summary>
    Private Function getSelectedPlatform() As PlatformModelRow

        Dim ret As PlatformModelRow = Nothing
        If lbPlatforms.Items.Count > 0 Then
            Dim synGuiItem As SynergyDataManagerPlatform = DirectCast(lbPlatforms.SelectedItem, SynergyDataManagerPlatform)
            Try
                ret = DirectCast(synGuiItem.GetNode(), PlatformModelRow)
            Catch ex As Exception

            End Try
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Same lookup as getSelectedPlatform, then follows the platform's VendorRow. Any failure on
    ''' the way yields Nothing.
    ''' </summary>
    Private Function getSelectedVendor() As VendorRow

        Dim ret As VendorRow = Nothing

        If lbPlatforms.Items.Count > 0 Then

            Dim synGuiItem As SynergyDataManagerPlatform = DirectCast(lbPlatforms.SelectedItem, SynergyDataManagerPlatform)
            Try

                Dim dPlatform As PlatformModelRow = DirectCast(synGuiItem.GetNode(), PlatformModelRow)
                ret = dPlatform.VendorRow

            Catch ex As Exception

            End Try
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Returns the bound platform/OS row behind the selected operating system entry, or Nothing
    ''' when the list is empty. GetNode runs before the Try, so a failure there reaches the caller.
    ''' </summary>
    Private Function getSelectedOperatingSystem() As BoundPlatformOSRow

        Dim ret As BoundPlatformOSRow = Nothing

        If lbOperatingSystems.Items.Count > 0 Then
            Dim synGuiItem As SynergyDataManagerItem = DirectCast(lbOperatingSystems.SelectedItem, SynergyDataManagerItem)
            Dim bopos As BoundPlatformOSRow = DirectCast(synGuiItem.GetNode(), BoundPlatformOSRow)
            Try
                ret = bopos

            Catch ex As Exception

            End Try
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Yields the selected OS row only when a platform is selected as well. If either lookup
    ''' returns Nothing, the result is Nothing.
    ''' </summary>
    Private Function getActualSelectedOsPlatform() As BoundPlatformOSRow
        Dim ret As BoundPlatformOSRow = Nothing
        Dim p As PlatformModelRow = getSelectedPlatform()
        Dim bopos As BoundPlatformOSRow = getSelectedOperatingSystem()
        If p Is Nothing Or bopos Is Nothing Then
            Return ret
        End If
        ret = bopos

        Return ret
    End Function
    ''' <summary>
    ''' Handles a platform change for the data-manager source. It refreshes the interface radio
    ''' buttons and drive type, enables Next Step only if some interface is available, then rebuilds
    ''' the operating system list for the new platform.
    ''' </summary>
    Private Sub lbPlatforms_SelectedIndexChangedDmb(ByVal sender As Object, ByVal e As System.EventArgs)

        UpdateAvailableInterfaceType()
        UpdateAvailableDriveType()

        If (rbFibreChannelDisk.Enabled = True Or rbSASDisk.Enabled = True Or rbSATADisk.Enabled = True) Then
            clNextStep.Enabled = True
            ' Once the form is initialized, the label shows a plain "Capacity Requested:" with the
            ' check image, and its visibility returns to the value saved in
            ' lastCapacityRequestedVisible.
            If isInitialized = True Then
                lblYourChoicesCheckMarkCapacityRequested.Image = imgCheckbox
                lblYourChoicesCapacityRequested.Text = "Capacity Requested:"
                lblYourChoicesCapacityRequested.Visible = lastCapacityRequestedVisible
                lblYourChoicesCheckMarkCapacityRequested.Visible = lastCapacityRequestedVisible
            End If
        Else
            clNextStep.Enabled = False
            ' With no interface enabled, the label is forced visible with the warning text and
            ' image, whatever lastCapacityRequestedVisible holds.
            If isInitialized = True Then
                lblYourChoicesCheckMarkCapacityRequested.Image = imgWarning
                lblYourChoicesCapacityRequested.Text = "No configurations were" & vbCrLf & "found that are able to" & vbCrLf & "satisfy the requested capacity." & vbCrLf & "Please select a smaller capacity."
                lblYourChoicesCapacityRequested.Visible = True
                lblYourChoicesCheckMarkCapacityRequested.Visible = True
            End If
        End If

        ' Both vendor and platform must resolve; otherwise the OS list is left as it was.
        Try
            Dim currentVendor As VendorRow = getSelectedVendor()
            If currentVendor Is Nothing Then
                Return
            End If
            Dim currentPlatform As PlatformModelRow = getSelectedPlatform()
            If currentPlatform Is Nothing Then
                Return
            End If
            lbOperatingSystems.Items.Clear()
            Dim _os As String
            Dim synGuiItem As SynergyDataManagerItem
            Dim osList As New List(Of Object)

            Dim bpos As BoundPlatformOSRow
            Dim bosd As BoundPlatformOSDriveRow

            ' Adds one entry for each OS row of the platform that has at least one allowed drive.
            ' Exit For stops at the first allowed drive, so an OS never appears twice. The display
            ' text joins family name and version: "Family" and "2.1" give "Family 2.1".
            For Each bpos In currentPlatform.GetBoundPlatformOSRows()
                For Each bosd In bpos.GetBoundPlatformOSDriveRows()
                    If isDriveAllowed(bosd) Then
                        _os = bpos.OperatingSystemReleaseRow.OperatingSystemFamilyRow.Name + " " + bpos.Version

                        synGuiItem = New SynergyDataManagerItem(bpos, _os)
                        osList.Add(synGuiItem)
                        Exit For
                    End If
                Next
            Next
            ' Sorted before being added in one block. PopulatePlatformList turns the list box's
            ' own sorting off, so this order stands.
            osList.Sort()
            lbOperatingSystems.Items.AddRange(osList.ToArray())

            ' Reselects the operating system named in lblOperatingSystem when the rebuilt list has
            ' an exact match, using the ListBox Text setter. With "unassigned" or no match, it
            ' falls back to the first entry. Changing the selection after Clear raises
            ' SelectedIndexChanged, which refreshes the maximum labels.
            If (lbOperatingSystems.Items.Count > 0) Then
                If (lblOperatingSystem.Text = "unassigned") = False Then
                    Dim idx As Integer = lbOperatingSystems.FindStringExact(lblOperatingSystem.Text)
                    If (idx >= 0) Then
                        lbOperatingSystems.Text = lblOperatingSystem.Text
                    Else
                        lbOperatingSystems.SelectedIndex = 0
                    End If
                Else
                    lbOperatingSystems.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' XML-document version of the platform-change handling. Unlike the data-manager version, it
    ''' never touches the capacity-requested label or image.
    ''' </summary>
    Private Sub lbPlatforms_SelectedIndexChangedXml(ByVal sender As Object, ByVal e As System.EventArgs)

        UpdateAvailableInterfaceType()
        UpdateAvailableDriveType()
        If rbFibreChannelDisk.Enabled = True Or rbSASDisk.Enabled = True Or rbSATADisk.Enabled = True Then
            clNextStep.Enabled = True
        Else
            clNextStep.Enabled = False
        End If

        Dim xPlatform As XmlNode = GetSelectedXmlNode(lbPlatforms)
        If xPlatform Is Nothing Then Exit Sub
        lbOperatingSystems.Items.Clear()
        Dim xVendor As XmlNode = GetPlatformVendor(xPlatform)
        Dim vendorText As String = Get_Child_Element_Text(xVendor, "text", False)
        Dim platformText As String = Get_Child_Element_Text(xPlatform, "text", False)
        ' Picks the vendor's operating-system nodes whose platform list contains a platform with
        ' the same text as the selected one.
        Dim xNodeLists As XmlNodeList = xVendor.SelectNodes("nodeOperatingSystemRoot/nodeOperatingSystem[nodeHardwareRoot/nodePlatformRoot/nodePlatform[text=""" & platformText & """]]")
        For Each xNode As XmlNode In xNodeLists
            ' Each such OS is added once, and only if at least one drive under its matching
            ' platform node is allowed.
            Dim xPlatformSpecific As XmlNode = GetOperatingSystemPlatform(xNode, platformText)
            Dim xDrives As XmlNodeList = GetPlatformDiskDrives(xPlatformSpecific)
            For Each xDrive As XmlNode In xDrives
                If isDriveAllowed(xDrive) Then
                    lbOperatingSystems.Items.Add(New SynergyDataItem(xNode, Nothing))
                    Exit For
                End If
            Next
        Next
        ' Same selection restore as in the data-manager platform handler.
        If (lbOperatingSystems.Items.Count > 0) Then
            If (lblOperatingSystem.Text = "unassigned") = False Then
                Dim idx As Integer = lbOperatingSystems.FindStringExact(lblOperatingSystem.Text)
                If (idx >= 0) Then
                    lbOperatingSystems.Text = lblOperatingSystem.Text
                Else
                    lbOperatingSystems.SelectedIndex = 0
                End If
            Else
                lbOperatingSystems.SelectedIndex = 0
            End If
        End If


    End Sub

    ''' <summary>
    ''' Routed only to the data-manager variant; the XML variant is not called from here.
    ''' </summary>
    Private Sub lbOperatingSystems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbOperatingSystems.SelectedIndexChanged
        lbOperatingSystems_SelectedIndexChangedDmb(sender, e)
    End Sub
    Private Sub lbOperatingSystems_SelectedIndexChangedDmb(ByVal sender As Object, ByVal e As System.EventArgs)

        UpdateAvailableInterfaceType()
        UpdateAvailableDriveType()
        ' Not applies to the whole comparison. The test therefore reads: an OS is selected (its
        ' text is non-empty) and at least one interface is enabled. Otherwise Next Step is
        ' disabled and the no-drives warning is shown.
        If Not lbOperatingSystems.Text = "" And (rbFibreChannelDisk.Enabled = True Or rbSASDisk.Enabled = True Or rbSATADisk.Enabled = True) Then
            clNextStep.Enabled = True
            pbNoDiskDrivesFoundWarning.Visible = False
        Else
            clNextStep.Enabled = False
            pbNoDiskDrivesFoundWarning.Visible = True
        End If

        Dim p As PlatformModelRow = getSelectedPlatform()

        Dim bopos As BoundPlatformOSRow = getSelectedOperatingSystem()

        ' With no platform or no OS selected, the maximum labels keep their previous values.
        If p Is Nothing Or bopos Is Nothing Then Return

        ' Maximum capacity is MaxRawCapacity_GB divided by 1000 and truncated. For example, 12345
        ' GB shows as 12 and 999 GB shows as 0.
        lblMaximumDisks.Text = CStr(getSelectedOperatingSystem().MaxDriveCount)
        lblMaximumCapacity.Text = CStr([Decimal].Truncate([Decimal].Divide(getSelectedOperatingSystem().MaxRawCapacity_GB, 1000)))

    End Sub

    ''' <summary>
    ''' XML variant. It applies the same enabling rule, then copies the two maximum values from the
    ''' OS's platform node as text, with no unit conversion.
    ''' </summary>
    Private Sub lbOperatingSystems_SelectedIndexChangedXml(ByVal sender As Object, ByVal e As System.EventArgs)

        UpdateAvailableInterfaceType()
        UpdateAvailableDriveType()
        If Not lbOperatingSystems.Text = "" And (rbFibreChannelDisk.Enabled = True Or rbSASDisk.Enabled = True Or rbSATADisk.Enabled = True) Then
            clNextStep.Enabled = True
            pbNoDiskDrivesFoundWarning.Visible = False
        Else
            clNextStep.Enabled = False
            pbNoDiskDrivesFoundWarning.Visible = True
        End If
        Dim xPlatform As XmlNode = GetSelectedXmlNode(lbPlatforms)
        Dim xOperatingSystem As XmlNode = GetSelectedXmlNode(lbOperatingSystems)
        If xPlatform Is Nothing Or xOperatingSystem Is Nothing Then Exit Sub
        Dim xPlatformSpecific = GetOperatingSystemPlatform(xOperatingSystem, xPlatform)
        If xPlatformSpecific Is Nothing Then Exit Sub
        lblMaximumDisks.Text = GetPlatformSpecValue(xPlatformSpecific, "nodeMaximumDiskDrivesforthisPlatform")
        lblMaximumCapacity.Text = GetPlatformSpecValue(xPlatformSpecific, "nodeMaximumCapacityforthisPlatform")
    End Sub


    ''' <summary>
    ''' An interface change only re-evaluates the drive type; the platform and OS lists stay as they
    ''' are.
    ''' </summary>
    Private Sub rbFibreChannelDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFibreChannelDisk.CheckedChanged

        UpdateAvailableDriveType()

    End Sub

    Private Sub rbSASDisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSASDisk.CheckedChanged

        UpdateAvailableDriveType()

    End Sub


    Private Sub rbSATADisk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSATADisk.CheckedChanged

        UpdateAvailableDriveType()

    End Sub

    ''' <summary>
    ''' Both drive-size preference buttons feed UpdateSelectedDriveType.
    ''' </summary>
    Private Sub rbLotsofDisks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLotsofDisks.CheckedChanged

        UpdateSelectedDriveType()

    End Sub

    Private Sub rbHigherCapacityDisks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHigherCapacityDisks.CheckedChanged

        UpdateSelectedDriveType()

    End Sub

    ''' <summary>
    ''' Clears Sorted on both lists so the order set by List.Sort in the data-manager methods is
    ''' kept. The list is always built from the data-manager source here.
    ''' </summary>
    Private Sub PopulatePlatformList()
        lbPlatforms.Sorted = False
        lbOperatingSystems.Sorted = False
        PopulatePlatformListDmb()
    End Sub
    ''' <summary>
    ''' Builds the platform list from the XML document. A platform is listed when its maximum
    ''' capacity reaches the gauge's Indicator1 value and at least one of its drives is allowed.
    ''' </summary>
    Private Sub PopulatePlatformListXml()

        lbPlatforms.Items.Clear()
        Dim xDoc As XmlDocument = GetSynergyXML(False)
        Dim xlVendors As XmlNodeList = GetVendors(xDoc)
        For Each xVendor As XmlNode In xlVendors
            Dim vendorText As String = Get_Child_Element_Text(xVendor, "text", False)
            Dim xlPlatforms As XmlNodeList = xVendor.SelectNodes("nodeOperatingSystemRoot/nodeOperatingSystem/nodeHardwareRoot/nodePlatformRoot/nodePlatform")
            For Each xPlatform As XmlNode In xlPlatforms
                Dim capacity As Double = GetPlatformSpecDoubleValue(xPlatform, "nodeMaximumCapacityforthisPlatform", -1)
                If capacity >= gcCapacity.NumericIndicators("Indicator1").Value Then
                    Dim xlDrives As XmlNodeList = GetPlatformDiskDrives(xPlatform)
                    Dim driveOK As Boolean = False
                    For Each xDrive As XmlNode In xlDrives
                        If isDriveAllowed(xDrive) Then
                            driveOK = True
                            Exit For
                        End If
                    Next
                    If driveOK Then
                        Dim platformText As String = Get_Child_Element_Text(xPlatform, "text", False)
                        ' Entries are keyed as vendor text, a dot, then platform text. The same
                        ' platform node text can appear under several OS nodes, so the key check
                        ' keeps only the first.
                        Dim synXmlItemText As String = vendorText & "." & platformText
                        Dim found As Boolean = False
                        For Each item As Object In lbPlatforms.Items
                            If item.ToString() = synXmlItemText Then
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then lbPlatforms.Items.Add(New SynergyDataItem(xPlatform, synXmlItemText))
                    End If
                End If
            Next
        Next
        PopulatePlatformListCommon()
    End Sub
    ''' <summary>
    ''' Data-manager version. It walks every vendor and platform, keeps a platform if any OS bound
    ''' to it has an allowed drive, and drops duplicates by the "vendor.platform" key before
    ''' sorting.
    ''' </summary>
    Private Sub PopulatePlatformListDmb()

        lbPlatforms.Items.Clear()
        Dim platformList As New List(Of Object)
        Try

            For Each v As VendorRow In db.Vendor.Rows
                If Not v Is Nothing Then

                    For Each p As PlatformModelRow In v.Platforms.Values
                        ' Capacity is the fixed value 999999, so the test below passes whenever
                        ' Indicator1 is at most 999999.
                        Dim capacity As Double = 999999

                        If capacity >= gcCapacity.NumericIndicators("Indicator1").Value Then

                            Dim driveOK As Boolean = False

                            Dim bpos As BoundPlatformOSRow

                            For Each bpos In p.GetBoundPlatformOSRows()
                                Dim bosd As BoundPlatformOSDriveRow

                                For Each bosd In bpos.GetBoundPlatformOSDriveRows()

                                    If isDriveAllowed(bosd) Then
                                        driveOK = True
                                        Exit For

                                    End If

                                Next
                                ' Stops scanning the platform's OS rows once an allowed drive is
                                ' found, since one is enough to list the platform.
                                If driveOK Then
                                    Exit For
                                End If

                            Next

                            If driveOK Then
                                Dim vendorText As String = v.Name
                                Dim platformText As String = p.Name
                                Dim synGuiItemText As String = vendorText & "." & platformText

                                ' For example, vendor "V" and platform "P" give the key "V.P". A
                                ' later platform that yields "V.P" again is skipped.
                                Dim found As Boolean = False
                                For Each item As Object In platformList
                                    If item.ToString() = synGuiItemText Then
                                        found = True
                                        Exit For
                                    End If
                                Next
                                If Not found Then
                                    platformList.Add(New SynergyDataManagerPlatform(p, synGuiItemText))
                                End If
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception

        End Try


        ' Runs even when the walk above failed partway, so the platforms gathered before the
        ' failure are still sorted and shown.
        platformList.Sort()
        lbPlatforms.Items.AddRange(platformList.ToArray())

        PopulatePlatformListCommon()
    End Sub

    ''' <summary>
    ''' Picks the selection after a rebuild: the platform named in lblPlatform if the list has an
    ''' exact match, otherwise the first entry. An empty list instead shows the warning, resets
    ''' lblPlatform to "unassigned" and clears the selection.
    ''' </summary>
    Private Sub PopulatePlatformListCommon()

        If lbPlatforms.Items.Count > 0 Then
            pbNoPlatformFoundWarning.Visible = False
            If (lblPlatform.Text = "unassigned") = False Then
                Dim idx As Integer = lbPlatforms.FindStringExact(lblPlatform.Text)
                If (idx >= 0) Then
                    lbPlatforms.SelectedIndex = idx
                Else
                    lbPlatforms.SelectedIndex = 0
                End If
            Else
                lbPlatforms.SelectedIndex = 0
            End If

            ' Restores the previous operating system by its label text when the current OS list
            ' still contains it, otherwise selects the first entry.
            If (lbOperatingSystems.Items.Count > 0) Then
                If (lblOperatingSystem.Text = "unassigned") = False Then
                    Dim idx As Integer = lbOperatingSystems.FindStringExact(lblOperatingSystem.Text)
                    If (idx >= 0) Then
                        lbOperatingSystems.Text = lblOperatingSystem.Text
                    Else
                        lbOperatingSystems.SelectedIndex = 0
                    End If
                Else
                    lbOperatingSystems.SelectedIndex = 0
                End If
            End If
        Else
            pbNoPlatformFoundWarning.Visible = True
            lblPlatform.Text = "unassigned"
            lbPlatforms.SelectedIndex = -1
            ' After Items.Clear the index is already -1, so the assignment above raises no change
            ' event. The handler is therefore called directly, so the dependent controls update
            ' for the empty list.
            lbPlatforms_SelectedIndexChanged(lbPlatforms, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Runs the data-manager version and discards any exception, leaving the radio buttons in
    ''' whatever state it reached.
    ''' </summary>
    Private Sub UpdateAvailableInterfaceType()

        Try
            UpdateAvailableInterfaceTypeDmb()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' All three interface buttons are disabled first, then enabled for each allowed drive of any
    ''' OS bound to the selected platform, not only the selected OS. For example, a platform with
    ''' one OS offering allowed SAS drives and another offering allowed SATA drives enables both
    ''' buttons. With no platform, all stay disabled.
    ''' </summary>
    Private Sub UpdateAvailableInterfaceTypeDmb()

        Dim bopos As BoundPlatformOSRow = getSelectedOperatingSystem()
        Dim actualPlatform As BoundPlatformOSRow = getActualSelectedOsPlatform()
        Dim p As PlatformModelRow
        rbFibreChannelDisk.Enabled = False
        rbSASDisk.Enabled = False
        rbSATADisk.Enabled = False

        actualPlatform = getActualSelectedOsPlatform()
        p = getSelectedPlatform()
        If Not p Is Nothing Then
            Dim drive As BoundPlatformOSDriveRow
            Dim ospf As BoundPlatformOSRow
            For Each ospf In p.GetBoundPlatformOSRows()
                For Each drive In ospf.GetBoundPlatformOSDriveRows()
                    If isDriveAllowed(drive) Then
                        ' Drive types other than "FC", "SAS" or "SATA" enable nothing.
                        Dim o As Object = drive.DriveRow.DriveType
                        Select Case o
                            Case "FC"
                                rbFibreChannelDisk.Enabled = True
                            Case "SAS"
                                rbSASDisk.Enabled = True
                            Case "SATA"
                                rbSATADisk.Enabled = True
                        End Select
                    End If
                Next
            Next
        End If

        UpdateAvailableInterfaceTypeCommon()

    End Sub
    ''' <summary>
    ''' XML variant. It considers only the drives under the selected OS's node for the selected
    ''' platform.
    ''' </summary>
    Private Sub UpdateAvailableInterfaceTypeXml()

        Dim xOperatingSystem As XmlNode = GetSelectedXmlNode(lbOperatingSystems)
        Dim xPlatform As XmlNode = GetSelectedXmlNode(lbPlatforms)
        rbFibreChannelDisk.Enabled = False
        rbSASDisk.Enabled = False
        rbSATADisk.Enabled = False

        Dim xPlatformSpecific As XmlNode = GetOperatingSystemPlatform(xOperatingSystem, xPlatform)
        If Not xPlatformSpecific Is Nothing Then
            Dim xDrives As XmlNodeList = GetPlatformDiskDrives(xPlatformSpecific)
            For Each drive As XmlNode In xDrives
                If isDriveAllowed(drive) Then
                    Dim o As Object = GetDriveSpecValue(drive, "nodeInterface")
                    Select Case o
                        Case "FC"
                            rbFibreChannelDisk.Enabled = True
                        Case "SAS"
                            rbSASDisk.Enabled = True
                        Case "SATA"
                            rbSATADisk.Enabled = True
                    End Select
                End If
            Next
        End If

        UpdateAvailableInterfaceTypeCommon()

    End Sub
    ''' <summary>
    ''' Keeps the current check if its button is still enabled. Otherwise it moves the check to the
    ''' first enabled button in the order FC, SAS, SATA. For example, if SATA was checked and the
    ''' new platform offers only FC and SAS, FC becomes checked. If no button is enabled, the checks
    ''' are left unchanged.
    ''' </summary>
    Private Sub UpdateAvailableInterfaceTypeCommon()
        If (rbFibreChannelDisk.Checked And rbFibreChannelDisk.Enabled) Or (rbSASDisk.Checked And rbSASDisk.Enabled) Or (rbSATADisk.Checked And rbSATADisk.Enabled) Then

        Else
            If rbFibreChannelDisk.Enabled Then
                rbFibreChannelDisk.Checked = True
                rbSASDisk.Checked = False
                rbSATADisk.Checked = False
            ElseIf rbSASDisk.Enabled Then
                rbFibreChannelDisk.Checked = False
                rbSASDisk.Checked = True
                rbSATADisk.Checked = False
            ElseIf rbSATADisk.Enabled Then
                rbFibreChannelDisk.Checked = False
                rbSASDisk.Checked = False
                rbSATADisk.Checked = True
            End If
        End If
        ' Forces an immediate repaint so the new enabled and checked states show before the
        ' calling handler continues.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Runs the data-manager drive type update and discards any exception it throws.
    ''' </summary>
    Private Sub UpdateAvailableDriveType()
        Try
            UpdateAvailableDriveTypeDmb()
        Catch ex As Exception

        End Try
    End Sub

End Class
