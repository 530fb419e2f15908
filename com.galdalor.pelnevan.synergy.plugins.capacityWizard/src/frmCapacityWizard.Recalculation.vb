Imports System.Xml
Imports com.galdalor.pelnevan.synergy.common.modCommon
Imports com.galdalor.pelnevan.synergy.common.modXmlUtil
Imports com.galdalor.pelnevan.synergy.database.modXmlSynergy
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports com.galdalor.pelnevan.synergy.pluginAPI

Partial Public Class frmCapacityWizard
    Inherits SynergyForm


    ''' <summary>
    ''' Relabels the two drive-size radio buttons from the drives the selected platform offers.
    ''' Every OS row bound to the platform is scanned, not only the selected one. Drives must pass
    ''' isDriveAllowed and match the chosen interface, and their marketing capacity must be above
    ''' zero. The smallest and largest capacities are kept. If the platform or the OS platform is
    ''' not selected, both labels keep their old text.
    ''' </summary>
    Private Sub UpdateAvailableDriveTypeDmb()
        Dim osp As BoundPlatformOSRow = getSelectedOperatingSystem()
        Dim actualOsp As BoundPlatformOSRow = getActualSelectedOsPlatform()
        Dim clusteredOsp As BoundPlatformOSRow = getActualSelectedOsPlatform()
        Dim platform As PlatformModelRow = getSelectedPlatform()

        If (platform IsNot Nothing) And (clusteredOsp IsNot Nothing) Then

            ' FC is kept when none of the three interface buttons is checked, so the scan never
            ' runs without a type to match.
            Dim sType As String = "FC"

            If rbFibreChannelDisk.Checked Then
                sType = "FC"
            ElseIf rbSASDisk.Checked Then
                sType = "SAS"
            ElseIf rbSATADisk.Checked Then
                sType = "SATA"
            End If

            Dim diskDriveNodes As Object = clusteredOsp.GetBoundPlatformOSDriveRows()
            Dim bInitialized As Boolean = True

            Dim nodeHigherCapacity As BoundPlatformOSDriveRow = Nothing
            Dim nodeLowerCapacity As BoundPlatformOSDriveRow = Nothing
            ' The high mark starts at Double.MinValue and the low mark at Double.MaxValue, so the
            ' first matching drive sets both. With a single matching drive, both buttons name that
            ' same drive.
            Dim HigherMarketingCapacity As Double = Double.MinValue
            Dim LowerMarketingCapacity As Double = Double.MaxValue

            Dim bop As BoundPlatformOSRow
            For Each bop In platform.GetBoundPlatformOSRows()
                Dim drive As BoundPlatformOSDriveRow

                For Each drive In bop.GetBoundPlatformOSDriveRows()
                    If isDriveAllowed(drive) Then
                        Dim sDriveInterface As Object = drive.DriveRow.DriveType
                        If sDriveInterface = sType Then
                            Dim dMarketingCapacity As Object = drive.DriveRow.MarketingCapacity_GB
                            ' Drives with a zero or negative capacity never take part in the min
                            ' and max.
                            If dMarketingCapacity > 0 Then
                                ' Both comparisons are strict, so when two drives have the same
                                ' capacity, the drive found first keeps the label. For example, a
                                ' 450 GB drive seen before another 450 GB drive stays the low
                                ' mark.
                                If dMarketingCapacity > HigherMarketingCapacity Then
                                    HigherMarketingCapacity = dMarketingCapacity
                                    nodeHigherCapacity = drive
                                End If
                                If dMarketingCapacity < LowerMarketingCapacity Then
                                    LowerMarketingCapacity = dMarketingCapacity
                                    nodeLowerCapacity = drive
                                End If
                            End If
                        End If
                    End If
                Next drive
            Next bop

            If nodeLowerCapacity IsNot Nothing Then
                Dim sLowerPartNumber As Object = nodeLowerCapacity.DriveRow.PartNumber
                ' The part number goes inside parentheses. RecalculateDmb and RecalculateXml later
                ' take the text between the first "(" and the first ")" of lblDiskDriveMix, so
                ' this bracket format matters.
                rbLotsofDisks.Text = "Lots of (" & sLowerPartNumber & ") Disks @ " & LowerMarketingCapacity & "GB"
                bInitialized = False
            End If

            If nodeHigherCapacity IsNot Nothing Then
                Dim sHigherPartNumber As Object = nodeHigherCapacity.DriveRow.PartNumber
                rbHigherCapacityDisks.Text = "Higher Capacity (" & sHigherPartNumber & ") Disks @ " & HigherMarketingCapacity & "GB"
            End If
        End If

        ' Runs on every call, even when the selection was incomplete and the labels were left as
        ' they were. Refresh then repaints the new text.
        UpdateSelectedDriveType()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Does the same work as UpdateAvailableDriveTypeDmb, but reads the drives from the XML node
    ''' that GetOperatingSystemPlatform finds for the selected list entries. Only that one OS
    ''' platform's drives are scanned here.
    ''' </summary>
    Private Sub UpdateAvailableDriveTypeXml()
        Dim optionNode As XmlNode = GetSelectedXmlNode(lbOperatingSystems)
        Dim platformNode As XmlNode = GetSelectedXmlNode(lbPlatforms)
        Dim optionPlatformNode As XmlNode = GetOperatingSystemPlatform(optionNode, platformNode)

        If optionPlatformNode IsNot Nothing Then

            Dim sType As String = "FC"

            If rbFibreChannelDisk.Checked Then
                sType = "FC"
            ElseIf rbSASDisk.Checked Then
                sType = "SAS"
            ElseIf rbSATADisk.Checked Then
                sType = "SATA"
            End If

            Dim platformDriveNodes As XmlNodeList = GetPlatformDiskDrives(optionPlatformNode)
            Dim bInitialized As Boolean = True

            Dim nodeHigherCapacity As XmlNode = Nothing
            Dim nodeLowerCapacity As XmlNode = Nothing
            Dim HigherMarketingCapacity As Double = Double.MinValue
            Dim LowerMarketingCapacity As Double = Double.MaxValue

            For Each drive As XmlNode In platformDriveNodes
                If isDriveAllowed(drive) Then
                    Dim sDriveInterface As Object = GetDriveSpecValue(drive, "nodeInterface")
                    If sDriveInterface = sType Then
                        ' Asks for -1 when the capacity spec is missing, so such drives fail the
                        ' greater-than-zero test below and are skipped.
                        Dim dMarketingCapacity As Object = GetDriveSpecDoubleValue(drive, "nodeMarketingCapacity", -1)
                        If dMarketingCapacity > 0 Then
                            If dMarketingCapacity > HigherMarketingCapacity Then
                                HigherMarketingCapacity = dMarketingCapacity
                                nodeHigherCapacity = drive
                            End If
                            If dMarketingCapacity < LowerMarketingCapacity Then
                                LowerMarketingCapacity = dMarketingCapacity
                                nodeLowerCapacity = drive
                            End If
                        End If
                    End If
                End If
            Next drive

            If nodeLowerCapacity IsNot Nothing Then
                ' In the XML model the part number is the drive node's "text" child, and it is
                ' labelled in the same bracket form as in the DMB path.
                Dim sLowerPartNumber As Object = Get_Child_Element_Text(nodeLowerCapacity, "text", False)
                rbLotsofDisks.Text = "Lots of (" & sLowerPartNumber & ") Disks @ " & LowerMarketingCapacity & "GB"
                bInitialized = False
            End If

            If nodeHigherCapacity IsNot Nothing Then
                Dim sHigherPartNumber As Object = Get_Child_Element_Text(nodeHigherCapacity, "text", False)
                rbHigherCapacityDisks.Text = "Higher Capacity (" & sHigherPartNumber & ") Disks @ " & HigherMarketingCapacity & "GB"
            End If
        End If

        UpdateSelectedDriveType()
        Me.Refresh()
    End Sub

    Private Sub UpdateSelectedDriveType()
        If rbHigherCapacityDisks.Checked Then
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until isInitialized is set. Once it is, the calculation always runs through the
    ''' DMB path.
    ''' </summary>
    Private Sub Recalculate()
        If isInitialized Then
            RecalculateDmb()
        End If
    End Sub
    ''' <summary>
    ''' Finds the data for the drive named in lblDiskDriveMix and hands the platform name, vendor,
    ''' clustered flag and both drive capacities to RecalculateCommon. With no OS platform selected,
    ''' it passes empty names, False and zero capacities.
    ''' </summary>
    Private Sub RecalculateDmb()
        Dim sLocalPlatform As String = ""
        Dim sLocalVendor As String = ""
        Dim bClusteredPlatform As Boolean

        Dim RightSizedDriveCapacityGB As Double = 0
        Dim MarketingDriveCapacityGB As Double = 0

        Dim actualOsp As BoundPlatformOSRow = getSelectedOperatingSystem()
        Dim platform As PlatformModelRow = getSelectedPlatform()
        Dim clusteredOsp As BoundPlatformOSRow = getActualSelectedOsPlatform()

        bClusteredPlatform = False

        If clusteredOsp IsNot Nothing Then
            sLocalPlatform = platform.Name
            ' Any case of "yes" in IsClustered counts as clustered. RecalculateCommon uses this
            ' flag to double the parity disks when there is only one RAID group.
            bClusteredPlatform = (StringComparer.InvariantCultureIgnoreCase.Compare(platform.IsClustered, "yes") = 0)

            ' Takes the text between the first "(" and the first ")". For "Lots of (X123) Disks @
            ' 450GB", startPos is 9 and endPos is 14, so Mid reads 4 characters from position 10
            ' and gives "X123". Without both parentheses, the length passed to Mid is negative and
            ' Mid throws.
            Dim startPos As Integer = InStr(lblDiskDriveMix.Text, "(")
            Dim endPos As Integer = InStr(lblDiskDriveMix.Text, ")")
            Dim partNumber As String = Mid(lblDiskDriveMix.Text, startPos + 1, endPos - startPos - 1)

            Dim driveRow As BoundPlatformOSDriveRow = Nothing
            ' Searches every OS row of the platform. It does not stop at the first hit, so the
            ' last matching part number wins. If nothing matches, both capacities stay 0.
            For Each bop As BoundPlatformOSRow In clusteredOsp.PlatformModelRow.GetBoundPlatformOSRows
                For Each bopdr As BoundPlatformOSDriveRow In bop.GetBoundPlatformOSDriveRows
                    If bopdr.DriveRow.PartNumber.Equals(partNumber) Then
                        driveRow = bopdr
                    End If
                Next
            Next

            If driveRow IsNot Nothing Then
                ' The right-sized size is stored in KiB. It is scaled by KiB2KB and then divided
                ' by 1000 twice to give GB.
                RightSizedDriveCapacityGB = Convert.ToDouble(driveRow.DriveRow.RightSizedCapacity_KiB) * KiB2KB / 1000 / 1000
                MarketingDriveCapacityGB = Convert.ToDouble(driveRow.DriveRow.MarketingCapacity_GB)
            End If

            sLocalVendor = platform.VendorRow.Name
        End If

        RecalculateCommon(sLocalVendor, sLocalPlatform, bClusteredPlatform, RightSizedDriveCapacityGB, MarketingDriveCapacityGB)
    End Sub
    Private Sub RecalculateXml()
        Dim sLocalPlatform As String = ""
        Dim sLocalVendor As String = ""
        Dim bClusteredPlatform As Boolean

        Dim dRightSizedDriveCapacityGB As Double = 0
        Dim dMarketingDriveCapacityGB As Double = 0

        Dim optionNode As XmlNode = GetSelectedXmlNode(lbOperatingSystems)
        Dim platformNode As XmlNode = GetSelectedXmlNode(lbPlatforms)
        Dim optionPlatformNode As XmlNode = GetOperatingSystemPlatform(optionNode, platformNode)

        If optionPlatformNode IsNot Nothing Then
            ' In the XML model the platform name is the "text" child of the platform node.
            sLocalPlatform = Get_Child_Element_Text(optionPlatformNode, "text", False)

            Dim startPos As Integer = InStr(lblDiskDriveMix.Text, "(")
            Dim endPos As Integer = InStr(lblDiskDriveMix.Text, ")")
            Dim sPartNumber As String = Mid(lblDiskDriveMix.Text, startPos + 1, endPos - startPos - 1)

            ' An XPath that starts with // searches from the document root, not just under
            ' optionPlatformNode. So the first nodeDiskDrive anywhere whose text equals the part
            ' number is used.
            Dim node As XmlNode = optionPlatformNode.SelectSingleNode("//nodeDiskDrive[text=""" & sPartNumber & """]")
            If node IsNot Nothing Then

                dRightSizedDriveCapacityGB = GetDriveSpecDoubleValue(node, "nodeRightSizedCapacity", 0)
                dMarketingDriveCapacityGB = GetDriveSpecDoubleValue(node, "nodeMarketingCapacity", 0)
            End If

            Dim vendorNode = GetPlatformVendor(optionPlatformNode)
            sLocalVendor = Get_Child_Element_Text(vendorNode, "text", False)
        End If

        ' bClusteredPlatform is never assigned in this method, so the XML path always passes its
        ' default, False.
        RecalculateCommon(sLocalVendor, sLocalPlatform, bClusteredPlatform, dRightSizedDriveCapacityGB, dMarketingDriveCapacityGB)
    End Sub
    ''' <summary>
    ''' Sizes the disks and fills every result gauge, tooltip and chart point, then builds the
    ''' report text. Each tooltip repeats its formula with the actual numbers put in. Throughout,
    ''' dataDisksWithOverhead holds the figure shown as Data Disks.
    ''' </summary>
    Private Sub RecalculateCommon(ByVal localVendor As String, ByVal localPlatform As String, ByVal bClusteredPlatform As Boolean, ByVal RightSizedDriveCapacityGB As Double, ByVal MarketingDriveCapacityGB As Double)

        Dim dDesiredCapacityTB As Double = gcCapacity.NumericIndicators("Indicator1").Value
        ' Under base 2 the requested figure is scaled by TiB2TB before sizing.
        If rbBase2.Checked Then
            dDesiredCapacityTB *= TiB2TB
        End If

        ' Takes 0.0205 off the right-sized GB and converts to TB. For a 1000 GB drive this gives
        ' 0.9999795. If no drive was found, the capacity is 0, the divisor is -0.0000205 and no
        ' data disks are counted.
        Dim AdjustedDriveSizeTB As Double = (RightSizedDriveCapacityGB - 0.0205) / 1000
        Dim dataDisks As Double = If(AdjustedDriveSizeTB > 0, RoundUp(dDesiredCapacityTB / AdjustedDriveSizeTB), 0)
        ' This rounded 110 percent of the quotient is what is shown as Data Disks. For example, 20
        ' becomes 22.
        Dim dataDisksWithOverhead As Double = RoundUp(1.1 * dataDisks)
        Dim parityDisks As Double

        ' These defaults apply unless the vendor name matches a case below. There are 12 data
        ' disks per group, at most 28 disks per spare, and 2 parity disks per group, the RAID-DP
        ' layout.
        Dim nRAIDGroupSize As Integer = 12
        Dim nRAIDGroupMax As Integer = 28
        Dim nParityDisksPerRAIDGroup As Integer = 2
        Dim sRAIDType As String = "RAID-DP"
        Dim sDiskChannel As String = "SAS/SATA"

        ' The match on the vendor name is exact and case-sensitive. One vendor switches to
        ' single-parity RAID-5 with groups of 7 and a maximum of 30. The other widens the groups
        ' to 14, but only when Fibre Channel is selected.
        Select Case localVendor
            Case "EMC"
                sRAIDType = "RAID-5"
                sDiskChannel = "Fibre Channel"
                nRAIDGroupSize = 7
                nRAIDGroupMax = 30
                nParityDisksPerRAIDGroup = 1
            Case "GaldaLor"
                If rbFibreChannelDisk.Checked Then
                    sDiskChannel = "Fibre Channel"
                    nRAIDGroupSize = 14
                End If
            Case Else
        End Select

        ' The group count comes from the shown data disks, not the unrounded quotient. For 22 data
        ' disks in groups of 12, the ratio is 1.83 before rounding up.
        Dim RaidGroupCount As Double = RoundUp(dataDisksWithOverhead / nRAIDGroupSize)

        parityDisks = nParityDisksPerRAIDGroup * RaidGroupCount

        ' A clustered platform with only one RAID group gets its parity doubled. With 2 parity
        ' disks per group and one group, that gives 4 instead of 2.
        If (bClusteredPlatform And RaidGroupCount = 1) Then
            parityDisks *= 2
        End If

        ' One spare is counted per nRAIDGroupMax disks of data plus parity. For example, 24 data
        ' and 4 parity over 28 gives 1.0 before rounding up.
        Dim sparesRaw As Double = RoundUp((dataDisksWithOverhead + parityDisks) / nRAIDGroupMax)

        Dim totalDisks As Double = dataDisksWithOverhead + parityDisks + sparesRaw
        ' Multiplies the total disks by the marketing capacity and divides by 1000. With 30 disks
        ' of 450 GB, that is 13.5. The base 2 figure divides this by TiB2TB.
        Dim MarketingRawGB As Double = totalDisks * (MarketingDriveCapacityGB / 1000)
        Dim MarketingRawTB As Double = MarketingRawGB / TiB2TB

        ' Adds a "2 * " style prefix to the parity tooltip only when a group has more than one
        ' parity disk.
        Dim csPerGroup As String = IIf(Not nParityDisksPerRAIDGroup = 1, CStr(nParityDisksPerRAIDGroup) & " * ", "")

        gcStep5DataDisks.NumericIndicators("Indicator1").Value = dataDisksWithOverhead
        ToolTip1.SetToolTip(gcStep5DataDisks, "Data Disks = Round Up(1.1 * (Round Up (Requested Capacity / ((Right Sized Disk Drive Capacity - (" & ReserveMBPerDisk & " / 1000)) / 1000))))" & vbCrLf & vbCrLf & dataDisksWithOverhead & " = Round Up(1.1 * (Round Up (" & dDesiredCapacityTB & "TB / ((" & RightSizedDriveCapacityGB & " - (" & ReserveMBPerDisk & " / 1000)) / " & 1000 & "))))")

        gcStep5ParityDisks.NumericIndicators("Indicator1").Value = parityDisks
        ' The note reports the full group size as data plus parity. For the defaults that is 12 +
        ' 2 = 14 disks.
        ToolTip1.SetToolTip(gcStep5ParityDisks, "Parity Disks = " & csPerGroup & "(Round Up (Data Disks /" & nRAIDGroupSize & "))" & vbCrLf & vbCrLf & parityDisks & " = " & csPerGroup & "(Round Up (" & dataDisksWithOverhead & " / " & nRAIDGroupSize & "))" & vbCrLf & vbCrLf & "Note: Using default " & sRAIDType & " RAID Group size of " & nRAIDGroupSize + nParityDisksPerRAIDGroup & " disks per (" & sDiskChannel & ") RAID group")

        gcStep5SpareDisks.NumericIndicators("Indicator1").Value = sparesRaw
        ToolTip1.SetToolTip(gcStep5SpareDisks, "Spare Disks = Round Up ((Data Disks + Parity Disks) / " & nRAIDGroupMax & ")" & vbCrLf & vbCrLf & sparesRaw & " = Round Up ((" & dataDisksWithOverhead & " + " & parityDisks & ") / " & nRAIDGroupMax & ")")

        gcStep5TotalDisks.NumericIndicators("Indicator1").Value = totalDisks
        ToolTip1.SetToolTip(gcStep5TotalDisks, "Total Disks = Data Disks + Parity Disks + Spare Disks" & vbCrLf & vbCrLf & totalDisks & " = " & dataDisksWithOverhead & " + " & parityDisks & " + " & sparesRaw)

        ' Point 0 is spares, point 1 is parity and point 2 is data, and point 3 is blanked. So the
        ' "Default" series must already hold at least four points.
        chartDriveAllocations.Series("Default").Points(0).XValue = sparesRaw
        chartDriveAllocations.Series("Default").Points(0).YValues(0) = sparesRaw

        chartDriveAllocations.Series("Default").Points(1).XValue = parityDisks
        chartDriveAllocations.Series("Default").Points(1).YValues(0) = parityDisks

        chartDriveAllocations.Series("Default").Points(2).XValue = dataDisksWithOverhead
        chartDriveAllocations.Series("Default").Points(2).YValues(0) = dataDisksWithOverhead

        chartDriveAllocations.Series("Default").Points(3).Empty = True

        gcStep5Raw.NumericIndicators("Indicator1").Value = MarketingRawGB
        ToolTip1.SetToolTip(gcStep5Raw, "Base 10" & vbCrLf & vbCrLf & "Marketing Raw = (Total Disks * Marketing Disk Drive Capacity) / 1000" & vbCrLf & vbCrLf & MarketingRawGB & " = (" & totalDisks & " * " & MarketingDriveCapacityGB & ") / " & 1000)

        gcStep5Raw2.NumericIndicators("Indicator1").Value = MarketingRawTB
        ToolTip1.SetToolTip(gcStep5Raw2, "Base 2" & vbCrLf & vbCrLf & "Marketing Raw = (Total Disks * ((Marketing Disk Drive Capacity * 1000000000) / 1073741824)) / 1024" & vbCrLf & vbCrLf & MarketingRawTB & " = (" & totalDisks & " * ((" & MarketingDriveCapacityGB & " * 1000000000) / 1073741824)) / 1024")

        'Informational:
        Dim UsableGB As Double = dataDisksWithOverhead * RightSizedDriveCapacityGB / 1000
        ' Usable counts only the disks shown as Data Disks, multiplied by the right-sized GB over
        ' 1000. For example, 22 times 1000 over 1000 gives 22.
        Dim sUsableGB As String = "Usable = (Data Disks * Right Sized Disk Drive Capacity) / 1000" & vbCrLf & UsableGB & " = (" & dataDisksWithOverhead & " * " & RightSizedDriveCapacityGB & ") / 1000"

        Dim UsableTB As Double = UsableGB / TiB2TB
        Dim sUsableTB As String = "Usable = (Data Disks * ((Right Sized Disk Drive Capacity * 1000000000) / 1073741824)) / 1024" & vbCrLf & UsableTB & " = (" & dataDisksWithOverhead & " * ((" & RightSizedDriveCapacityGB & " * 1000000000) / 1073741824)) / 1024"

        ' Reserved counts ReserveMBPerDisk on every disk, including parity and spares, converted
        ' from MB by dividing by 1000 twice.
        Dim ReservedGB As Double = totalDisks * ReserveMBPerDisk / 1000 / 1000
        Dim ReservedTB As Double = ReservedGB / TiB2TB

        ' The OS reserve is 10 percent of what remains after the per-disk reserve. The base 10 and
        ' base 2 figures are each worked from their own usable and reserved values.
        Dim OSReserveGB As Double = (UsableGB - ReservedGB) * 0.1
        Dim OSReserveTB As Double = (UsableTB - ReservedTB) * 0.1

        Dim SystemGB As Double = ReservedGB + OSReserveGB
        Dim SystemTB As Double = ReservedTB + OSReserveTB

        Dim sSystemGB As String = "System = (((Total Disks * " & ReserveMBPerDisk & ") / 1000) / 1000 + ((Usable - OS Reserve) * 0.1)" & vbCrLf & SystemGB & " = (((" & totalDisks & " * " & ReserveMBPerDisk & ") / 1000) / 1000 + ((" & UsableGB & " - " & ReservedGB & ") * 0.1)"
        Dim sSystemTB As String = "System = (((Total Disks * ((" & ReserveMBPerDisk & " * 1000000) / 1,048,576)) / 1024) / 1024)+ ((Usable - OS Reserve) * 0.1)" & vbCrLf & SystemTB & " = (((" & totalDisks & " * ((" & ReserveMBPerDisk & " * 1000000) / 1,048,576)) / 1024) / 1024) + ((" & UsableTB & " - " & ReservedTB & ") * 0.1)"
        ' Net usable is usable minus system, which means usable minus the per-disk reserve minus
        ' 10 percent of the rest.
        Dim NetUsableGB As Double = UsableGB - SystemGB
        Dim NetUsableTB As Double = UsableTB - SystemTB

        gcStep5NetUsable.NumericIndicators("Indicator1").Value = NetUsableGB
        gcStep5NetUsable2.NumericIndicators("Indicator1").Value = NetUsableTB

        ' The label shows the figure for the chosen base, rounded to three decimals and followed
        ' by sT.
        If rbBase10.Checked Then
            lblNetUsable.Text = Math.Round(NetUsableGB, 3) & " " & sT
        Else
            lblNetUsable.Text = Math.Round(NetUsableTB, 3) & " " & sT
        End If
        ToolTip1.SetToolTip(gcStep5NetUsable, "Base 10" & vbCrLf & vbCrLf & "Net Usable = Usable - System" & vbCrLf & NetUsableGB & " = " & UsableGB & " - " & SystemGB & vbCrLf & vbCrLf & sUsableGB & vbCrLf & vbCrLf & sSystemGB)
        ToolTip1.SetToolTip(gcStep5NetUsable2, "Base 2" & vbCrLf & vbCrLf & "Net Usable = Usable - System" & vbCrLf & NetUsableTB & " = " & UsableTB & " - " & SystemTB & vbCrLf & vbCrLf & sUsableTB & vbCrLf & vbCrLf & sSystemTB)

        ' This report has to be built last, because it reads the gauge values and the Raw and
        ' NetUsable tooltips set above. It always states the base as Base10 and uses the base 10
        ' tooltips, whichever base is selected.
        StringToPrint = "GaldaLor Synergy     Copyright © 2008-2010  Example Storage Company.  All rights reserved." &
        vbCrLf & vbCrLf & vbCrLf & "Capacity Wizard: Report" &
        vbCrLf & vbCrLf & "Computation Base: Base10 (1000)" &
        vbCrLf & vbCrLf & "Vendor: " & localVendor &
        vbCrLf & "Platform: " & localPlatform &
        vbCrLf & "Disk Drive Type: " & lblDiskDriveType.Text &
        vbCrLf & "Disk Drive Mix: " & lblDiskDriveMix.Text &
        vbCrLf & "Disk Drive Type - Right Size (GB): " & RightSizedDriveCapacityGB &
        vbCrLf & "Spare Disks: " & gcStep5SpareDisks.NumericIndicators("Indicator1").Value &
        vbCrLf & "Parity Disks: " & gcStep5ParityDisks.NumericIndicators("Indicator1").Value &
        vbCrLf & "Data Disks: " & dataDisksWithOverhead &
        vbCrLf & "----------------------" &
        vbCrLf & "Total Disks: " & gcStep5TotalDisks.NumericIndicators("Indicator1").Value & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcStep5Raw) & vbCrLf & vbCrLf & vbCrLf &
        ToolTip1.GetToolTip(gcStep5NetUsable) & vbCrLf & vbCrLf & vbCrLf &
        "GaldaLor Synergy     Copyright © 2008-2010  Example Storage Company.  All rights reserved."
    End Sub

    ''' <summary>
    ''' Asks for a capacity between 1 and the linear gauge's current maximum. The value goes to both
    ''' the numeric and the linear gauge, and the platform list is repopulated whether or not a
    ''' value was entered.
    ''' </summary>
    Private Sub gcCapacity_Click(sender As Object, e As System.EventArgs) Handles gcCapacity.Click
        Dim fEnterNumber As New commonForms.frmEnterNumber(1, CInt(gcLinearCapacity.LinearGauges("GalleryGauge").Scales("Default").Maximum))

        fEnterNumber.ShowDialog()

        If Not fEnterNumber.getValue() = Nothing Then
            ' The value from the dialog is converted with CInt, so any fractional part is rounded
            ' away before it reaches either gauge.
            Dim sValue As Integer = CInt(fEnterNumber.getValue())
            gcCapacity.NumericIndicators("Indicator1").Value = sValue
            gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = sValue
            Me.Refresh()
        End If

        ' Close is called once the value has been read, so getValue is used before the dialog is
        ' closed.
        fEnterNumber.Close()
        fEnterNumber.Dispose()

        PopulatePlatformList()
    End Sub

End Class
