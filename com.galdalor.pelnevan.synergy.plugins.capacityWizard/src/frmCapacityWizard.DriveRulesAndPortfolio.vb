Imports com.galdalor.pelnevan.synergy.common.modXmlUtil
Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports System.Globalization
Imports System.Xml
Imports System.Text.RegularExpressions
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.database.modXmlSynergy
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports Dundas.Gauges.WinControl

Partial Public Class frmCapacityWizard
    Inherits SynergyForm

    ''' <summary>
    ''' Runs when the left mouse button is released on the linear capacity gauge. It copies the
    ''' dragged pointer value into the numeric capacity indicator, and when the pointer sits at
    ''' zero or below it forces both to 1, so the requested capacity never drops under 1. Unlike
    ''' the MouseMove handler it then calls capacityUpdated, so the platform list is rebuilt
    ''' once per drag rather than on every movement.
    ''' </summary>
    Private Sub gcLinearCapacity_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcLinearCapacity.MouseUp


        If e.Button = Windows.Forms.MouseButtons.Left Then
            If gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value > 0 Then
                gcCapacity.NumericIndicators("Indicator1").Value = gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value
            Else
                gcCapacity.NumericIndicators("Indicator1").Value = 1
                gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = 1
            End If
            gcLinearCapacity.Refresh()
            gcCapacity.Refresh()
            capacityUpdated()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the numeric indicator in step with the pointer while the left button is held
    ''' during a drag, with the same clamp to 1. It leaves the platform list alone until the
    ''' button is released.
    ''' </summary>
    Private Sub gcLinearCapacity_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcLinearCapacity.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value > 0 Then
                gcCapacity.NumericIndicators("Indicator1").Value = gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value
            Else
                gcCapacity.NumericIndicators("Indicator1").Value = 1
                gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = 1
            End If
            gcLinearCapacity.Refresh()
            gcCapacity.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Common entry point used by the MouseUp handler and both unit buttons after the capacity
    ''' or its units change; all it does is rebuild the platform list.
    ''' </summary>
    Private Sub capacityUpdated()
        PopulatePlatformList()
    End Sub

    Private Sub clCapacityUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clCapacityUp.Click
        ' Steps the capacity up by one only while the pointer is below the linear scale's
        ' maximum, so neither gauge can pass the scale. The indicator changes first and the
        ' pointer is copied from it, so both hold the same value. At the maximum nothing
        ' changes, yet focus, repaint and the list rebuild below still run.
        If gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value < gcLinearCapacity.LinearGauges("GalleryGauge").Scales("Default").Maximum Then
            gcCapacity.NumericIndicators("Indicator1").Value = gcCapacity.NumericIndicators("Indicator1").Value + 1
            gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = gcCapacity.NumericIndicators("Indicator1").Value
        End If
        gcCapacity.Focus()
        Me.Refresh()
        PopulatePlatformList()
    End Sub

    Private Sub clCapacityDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clCapacityDown.Click
        ' Steps down only while the pointer is above 1, so the lowest value reachable with the
        ' buttons is 1, matching the clamp in the mouse handlers.
        If gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value > 1 Then
            gcCapacity.NumericIndicators("Indicator1").Value = gcCapacity.NumericIndicators("Indicator1").Value - 1
            gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = gcCapacity.NumericIndicators("Indicator1").Value
        End If
        gcCapacity.Focus()
        Me.Refresh()
        PopulatePlatformList()
    End Sub

    Private Sub clStep1NextStep_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The old step must be saved before the increment; reversing the two lines would store
        ' the new step as the previous one.
        CapacityWizardPreviousStep = CapacityWizardStep
        CapacityWizardStep += 1
        UpdateCapacityWizardScreen()
    End Sub

    Private Sub clNothingDiscardResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clNothingDiscardResults.Click
        Me.Close()
    End Sub

    Private Sub clPrintResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clPrintResults.Click
        printForm.tbNumbers.Text = StringToPrint
        printForm.ShowDialog()
    End Sub

    Private Sub chartDriveAllocations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartDriveAllocations.Click

    End Sub

    ''' <summary>
    ''' Estimates the total disk count (data plus parity plus spares) needed to hold the
    ''' capacity shown in gcCapacity on the given bound drive row, returning 0 for Nothing. Data
    ''' disks are the capacity divided by the drive's right-sized size less a small margin,
    ''' rounded up, then raised by 10% and rounded up again. Parity and spare counts then follow
    ''' the vendor's RAID group rules.
    ''' </summary>
    Private Function getTotalDrivesNeeded(ByVal drive As BoundPlatformOSDriveRow) As Integer
        Dim n As Integer = 0

        If drive IsNot Nothing Then
            'get the drive information needed to calculate the number of drives
            Dim vendor As Object = drive.DriveRow.VendorRow.Name
            '1. Dependent on use requested by the user, determine net capacity required from each disk.
            Dim capacityTB As Double = gcCapacity.NumericIndicators("Indicator1").Value
            ' In base-2 mode the entered value is first scaled by TiB2TB, so the division
            ' below works on the converted figure.
            If rbBase2.Checked Then capacityTB *= TiB2TB
            '2. Divide net required by net usable capacity (including right sizing) of HDD to determine which drive to use and the number of drives required
            Dim driveKB As Double = Convert.ToDouble(drive.DriveRow.RightSizedCapacity_KiB) * KiB2KB
            ' driveTB is RightSizedCapacity_KiB scaled by KiB2KB and divided by 10^9; the margin c
            ' is subtracted from it before the capacity is divided.
            Dim driveTB As Double = driveKB / 1000 / 1000 / 1000
            Dim c As Double = 0.0000205
            ' Worked example, taking RoundUp as rounding up to the next whole number: capacity
            ' 10 with driveTB = 2 gives 10 / 1.9999795 ≈ 5.00005, so dataDisks is 6, not 5, because
            ' the margin pushes an exact fit onto one more disk; n1 is then RoundUp(6.6) = 7.
            Dim dataDisks As Double = RoundUp(capacityTB / (driveTB - c))

            '3. Multiple # of disks by a 10% filesystem overhead.
            Dim n1 As Integer = RoundUp(1.1 * dataDisks)
            '4. Add disks to be consistent with RAID group size/RAID type:  Require 2 additional parity disk for every RAID6 SATA.
            Dim n2 As Integer = 0
            Dim n3 As Integer = 0
            ' vendor is held as Object, so matching it against the name strings is resolved at
            ' run time; a vendor matching neither case leaves n2 and n3 at 0, so the total
            ' equals the data disk count alone.
            Select Case vendor
                Case "EMC"
                    ' One parity disk per started group of 7 data disks, then one spare per
                    ' started 30 disks of data plus parity. With n1 = 100: n2 = RoundUp(14.29)
                    ' = 15, n3 = RoundUp(115 / 30) = 4, total 119.
                    n2 = RoundUp(n1 / 7) '7 data, 1 parity
                    n3 = RoundUp((n1 + n2) / 30) '2 spares per 30 drives
                Case "GaldaLor"
                    'Now updated DP RG size to 16 from 14.  This was done on 12/16/2011 and not the last update date.
                    Select Case drive.DriveRow.DriveType
                        ' FC drives take two parity disks per started group of 14 data disks;
                        ' n1 = 100 gives 2 * RoundUp(7.14) = 16.
                        Case "FC"
                            'RAID6 max group size is 14 data + 2 parity disks per group; min group size = 10
                            n2 = 2 * RoundUp(n1 / 14) 'each 14 data drives needs 2 parity
                        ' Every other drive type takes two parity disks per started group of
                        ' 12 data disks; n1 = 100 gives 2 * RoundUp(8.33) = 18.
                        Case Else
                            'RAID DP max group size is 12 data + 2 parity disks per group; min group size = 8
                            n2 = 2 * RoundUp(n1 / 12) 'each 12 data drives needs 2 parity
                    End Select
                    'spares = data+parity / discs per raid group
                    n3 = RoundUp((n1 + n2) / 28) 'FC 14+2, SATA 20+2 = 28
            End Select
            ' Spares in the second vendor case are one per started 28 disks of data plus
            ' parity. With n1 = 100 the totals are 100 + 16 + RoundUp(116 / 28) = 121 for FC
            ' and 100 + 18 + RoundUp(118 / 28) = 123 for other types.
            n = n1 + n2 + n3

        End If

        Return n
    End Function

    ''' <summary>
    ''' Same estimate as the row overload, but every input is read from an XML drive node:
    ''' vendor text from its vendor node, right-sized capacity and interface from the drive's
    ''' spec values. The capacity comes from gcCapacity, scaled by TiB2TB in base-2 mode as in
    ''' the row overload, and RAID grouping uses the
    ''' same vendor rules, so any change to group sizes must be made in both overloads.
    ''' </summary>
    Private Function getTotalDrivesNeeded(ByVal xmlDrive As XmlNode) As Integer
        Dim n As Integer = 0

        If xmlDrive IsNot Nothing Then
            'get the drive information needed to calculate the number of drives
            Dim xmlVendor As XmlNode = GetDriveVendor(xmlDrive)
            Dim vendor As String = Get_Child_Element_Text(xmlVendor, "text", False)
            ' Missing specs default to 0. With value r, the divisor (r - 0.0205) / 1000 equals
            ' r / 1000 - 0.0000205, the same margin c the row overload subtracts. For example,
            ' r = 2000 gives 1.9999795 per disk.
            Dim rightSizeMultiplier As Object = GetDriveSpecDoubleValue(xmlDrive, "nodeRightSizedCapacity", 0)
            '2. Divide net required by net usable capacity (including right sizing) of HDD to determine which drive to use and the number of drives required
            '3. Multiple # of disks by a 10% filesystem overhead.
            Dim n1 As Integer = RoundUp(1.1 * RoundUp(gcCapacity.NumericIndicators("Indicator1").Value * If(rbBase2.Checked, TiB2TB, 1) / ((rightSizeMultiplier - 0.0205) / 1000)))
            '4. Add disks to be consistent with RAID group size/RAID type:  Require 2 additional parity disk for every RAID6 SATA.
            Dim n2 As Integer = 0
            Dim n3 As Integer = 0
            Select Case vendor
                Case "EMC"
                    n2 = RoundUp(n1 / 7) '7 data, 1 parity
                    n3 = RoundUp((n1 + n2) / 30) '2 spares per 30 drives
                Case "GaldaLor"
                    'Now updated DP RG size to 16 from 14.  This was done on 12/16/2011 and not the last update date.
                    Select Case GetDriveSpecValue(xmlDrive, "nodeInterface")
                        ' The drive type here is the node's interface spec text, where the row
                        ' overload uses the DriveType column.
                        Case "FC"
                            'RAID6 max group size is 14 data + 2 parity disks per group; min group size = 10
                            n2 = 2 * RoundUp(n1 / 14) 'each 14 data drives needs 2 parity
                        Case Else
                            'RAID DP max group size is 12 data + 2 parity disks per group; min group size = 8
                            n2 = 2 * RoundUp(n1 / 12) 'each 12 data drives needs 2 parity
                    End Select
                    'spares = data+parity / discs per raid group
                    n3 = RoundUp((n1 + n2) / 28) 'FC 14+2, SATA 20+2 = 28
            End Select
            n = n1 + n2 + n3

        End If

        Return n
    End Function

    ''' <summary>
    ''' Accepts a drive row only when the estimated disk total is strictly below the smaller of
    ''' the drive's own MaxDrives and the platform's MaxDriveCount, and that limit is above
    ''' zero. Rows that are Nothing or have no platform maximum are rejected, and any exception
    ''' during lookup or estimation is swallowed, leaving False. Example: limits 480 and 240
    ''' give 240, so a need of 239 passes and 240 is rejected.
    ''' </summary>
    Private Function isDriveAllowed(ByVal drive As BoundPlatformOSDriveRow) As Boolean
        Dim b As Boolean = False

        If (drive IsNot Nothing) AndAlso (drive.BoundPlatformOSRow.IsMaxDriveCountNull = False) Then
            'checking for capacity is not part of the condition
            Dim maxDrives As Object, maxDrives2 As Object, driveMax As Object, driveTotal As Object
            Try
                Dim capacity_GB As Decimal = Decimal.Truncate(drive.DriveRow.MarketingCapacity_GB)

                maxDrives2 = drive.BoundPlatformOSRow.MaxDriveCount
                maxDrives = drive.MaxDrives

                ' Both limits are held as Object, so Math.Min and the comparison below are
                ' resolved at run time.
                driveMax = Math.Min(maxDrives, maxDrives2)

                'we need to check the total drives needed to decide whether to include this drive or not
                driveTotal = getTotalDrivesNeeded(drive)

                'check that the drive is allowed
                If driveMax > 0 And driveTotal < driveMax Then
                    b = True
                End If


            Catch ex As Exception

            End Try
        End If

        Return b
    End Function

    ''' <summary>
    ''' XML counterpart of the row check, with the same strict rule. Platform and drive maximums
    ''' default to 0 when missing, which makes driveMax 0 and rejects the drive. Unlike the row
    ''' overload, nothing here catches exceptions.
    ''' </summary>
    Private Function isDriveAllowed(ByVal xmlDrive As XmlNode) As Boolean
        Dim b As Boolean = False


        If xmlDrive IsNot Nothing Then

            '//check that the total # of drives is less than or equal to max # of disks supported by this platform
            'select platform from drive
            Dim xmlHardware As XmlNode = GetDrivePlatform(xmlDrive)

            Dim maxDrives As Object, maxDrives2 As Object, driveMax As Object, driveTotal As Object
            maxDrives2 = GetPlatformSpecIntValue(xmlHardware, "nodeMaximumDiskDrivesforthisPlatform", 0)
            maxDrives = GetDriveSpecIntValue(xmlDrive, "nodeMaximumDiskDrivesforthisPlatform", 0)

            driveMax = Math.Min(maxDrives, maxDrives2)

            'we need to check the total drives needed to decide whether to include this drive or not
            driveTotal = getTotalDrivesNeeded(xmlDrive)

            'check that the drive is allowed
            If driveMax > 0 And driveTotal < driveMax Then
                b = True
            End If
        End If

        Return b
    End Function

    ''' <summary>
    ''' Builds a portfolio record. User selections are stored as the labels' display text and
    ''' results as the step-5 gauge values. cloneFromData reads only UserSelections back, so
    ''' results are never restored from the record. If myPlugin is Nothing the record is built
    ''' but not handed on.
    ''' </summary>
    Private Sub clCopyToMyPortfolio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clCopyToMyPortfolio.Click
        Dim data As Double

        Dim myData As MyPortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createDataRootNode(myPlugin)
        ' cloneFromData later splits this text at its first space into a number and a unit, so
        ' the capacity label's text is what drives the restored value and unit base.
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodeCapacityRequested", MyPortfolioNode.ValueType.TEXT, "Capacity Requested", lblCapacity.Text, lblCapacity.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodePlatform", MyPortfolioNode.ValueType.TEXT, "Platform", lblPlatform.Text, lblPlatform.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodeOperatingSystem", MyPortfolioNode.ValueType.TEXT, "Operating System", lblOperatingSystem.Text, lblOperatingSystem.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodePlatformCapacity", MyPortfolioNode.ValueType.TEXT, "Platform Max Capacity", lblMaximumCapacity.Text, lblMaximumCapacity.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodePlatformMaxDrives", MyPortfolioNode.ValueType.TEXT, "Platform Max Drives", lblMaximumDisks.Text, lblMaximumDisks.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodeDriveType", MyPortfolioNode.ValueType.TEXT, "Disk Drive Type", lblDiskDriveType.Text, lblDiskDriveType.Text)
        MyPortfolioNodeFactory.Instance.createDataNode(myData.UserSelections, "nodeDriveMix", MyPortfolioNode.ValueType.TEXT, "Disk Drive Mix", lblDiskDriveMix.Text, lblDiskDriveMix.Text)

        data = gcStep5NetUsable.NumericIndicators("Indicator1").Value
        ' The two usable-space entries share one node type, as do the two raw-space entries;
        ' they differ only in caption and unit suffix. N3 uses the current culture, so 12.5
        ' becomes "12.500 TB" under an en-US culture.
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeUsableSpace", MyPortfolioNode.ValueType.CAPACITY, "Net Usable Space (Base 10)", String.Format("{0:N3} TB", data), data)

        data = gcStep5NetUsable2.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeUsableSpace", MyPortfolioNode.ValueType.CAPACITY, "Net Usable Space (Base 2)", String.Format("{0:N3} TiB", data), data)

        data = gcStep5Raw.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeMarketingSpace", MyPortfolioNode.ValueType.CAPACITY, "Marketing Raw Space (Base 10)", String.Format("{0:N3} TB", data), data)

        data = gcStep5Raw2.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeMarketingSpace", MyPortfolioNode.ValueType.CAPACITY, "Marketing Raw Space (Base 2)", String.Format("{0:N3} TiB", data), data)

        data = gcStep5SpareDisks.NumericIndicators("Indicator1").Value
        ' Disk counts are passed as the raw Double for both text and value, tagged with the
        ' same CAPACITY value type as the space figures.
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeSpareDisks", MyPortfolioNode.ValueType.CAPACITY, "Spare Disks", data, data)

        data = gcStep5ParityDisks.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeParityDisks", MyPortfolioNode.ValueType.CAPACITY, "Parity Disks", data, data)

        data = gcStep5DataDisks.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeDataDisks", MyPortfolioNode.ValueType.CAPACITY, "Data Disks", data, data)

        data = gcStep5TotalDisks.NumericIndicators("Indicator1").Value
        MyPortfolioNodeFactory.Instance.createDataNode(myData.Results, "nodeTotalDisks", MyPortfolioNode.ValueType.CAPACITY, "Total Disks", data, data)

        If myPlugin IsNot Nothing Then
            myPlugin.copyDataToMyPortfolio(myData)
        End If

    End Sub

    ''' <summary>
    ''' Restores the wizard from a saved record whose node type matches this plugin's id; any
    ''' other record is ignored. It walks the saved selections in stored order. Before applying
    ''' each one it moves the wizard to the step that shows its controls, then calls the same
    ''' handlers and update routines the user's choices would. Later selections therefore depend
    ''' on earlier ones: platform before operating system, drive type before mix. Numbers are
    ''' parsed with the record's locale, which replaces the en-US default.
    ''' </summary>
    Protected Overrides Sub cloneFromData(ByVal mpSource As MyPortfolioDataRootNode)
        Dim nfi As NumberFormatInfo = common.modXmlUtil.fmtEnUs
        Dim ns As NumberStyles = NumberStyles.Float Or NumberStyles.AllowThousands
        If mpSource IsNot Nothing AndAlso mpSource.NodeType = myPlugin.getPluginId Then
            CapacityWizardStep = 1
            UpdateCapacityWizardScreen()

            Dim sLocale As String = mpSource.Specifications.Locale
            Dim cfo As CultureInfo = CultureInfo.GetCultureInfo(sLocale)
            nfi = cfo.NumberFormat

            For Each mpNode As MyPortfolioNode In mpSource.UserSelections.Children
                Dim sNodeType As String = mpNode.NodeType
                Dim sNodeText As String = mpNode.TextData

                Select Case sNodeType
                    Case "nodeCapacityRequested"
                        CapacityWizardStep = 2
                        UpdateCapacityWizardScreen()

                        ' The text is split at its first space, so "12.5 TB" gives 12.5 and
                        ' unit "TB". Text with no space, or with a space at the start, is
                        ' parsed whole. A failed parse leaves capacity 0.
                        Dim nUnits As Integer = sNodeText.IndexOf(" "c)
                        Dim doCapacity As Double = 0
                        Dim bTiB As Boolean = False
                        Dim sUnits As String
                        If nUnits > 0 Then
                            If Not Double.TryParse(sNodeText.Substring(0, nUnits), ns, nfi, doCapacity) Then
                                doCapacity = 0
                            End If
                            sUnits = sNodeText.Substring(nUnits + 1).Trim
                            ' Only the unit text TB, in any case, sets bTiB, which checks
                            ' rbBase10 below; any other unit, or none, checks rbBase2.
                            bTiB = (StringComparer.InvariantCultureIgnoreCase.Compare(sUnits, "TB") = 0)
                        Else
                            If Not Double.TryParse(sNodeText, ns, nfi, doCapacity) Then
                                doCapacity = 0
                            End If
                        End If

                        ' Changing these buttons can raise their CheckedChanged handlers,
                        ' which rebuild the platform list before the new capacity is written.
                        ' The PopulatePlatformList call after the gauges are set rebuilds it
                        ' with the restored value.
                        If bTiB Then
                            rbBase2.Checked = False
                            rbBase10.Checked = True
                        Else
                            rbBase10.Checked = False
                            rbBase2.Checked = True
                        End If

                        gcCapacity.NumericIndicators("Indicator1").Value = doCapacity
                        gcLinearCapacity.LinearGauges("GalleryGauge").Pointers("Default").Value = gcCapacity.NumericIndicators("Indicator1").Value
                        PopulatePlatformList()

                    Case "nodePlatform"
                        CapacityWizardStep = 3
                        UpdateCapacityWizardScreen()
                        ' FindStringExact returns -1 when the saved name is absent, which
                        ' clears the selection. The handler is then called directly with
                        ' Nothing arguments, so dependent controls refresh even when
                        ' SelectedIndex did not change.
                        lbPlatforms.SelectedIndex = lbPlatforms.FindStringExact(sNodeText)
                        lbPlatforms_SelectedIndexChanged(Nothing, Nothing)

                    Case "nodeOperatingSystem"
                        ' No step change here: the lookup runs against whatever the preceding
                        ' platform selection left in lbOperatingSystems.
                        lbOperatingSystems.SelectedIndex = lbOperatingSystems.FindStringExact(sNodeText)
                        lbOperatingSystems_SelectedIndexChanged(Nothing, Nothing)

                    Case "nodeDriveType"
                        CapacityWizardStep = 4
                        UpdateCapacityWizardScreen()
                        ' All three buttons are cleared first, so saved text matching none of
                        ' their captions leaves no drive type checked when
                        ' UpdateAvailableDriveType runs.
                        rbFibreChannelDisk.Checked = False
                        rbSASDisk.Checked = False
                        rbSATADisk.Checked = False
                        If sNodeText = rbFibreChannelDisk.Text Then
                            rbFibreChannelDisk.Checked = True
                        ElseIf sNodeText = rbSASDisk.Text Then
                            rbSASDisk.Checked = True
                        ElseIf sNodeText = rbSATADisk.Text Then
                            rbSATADisk.Checked = True
                        End If
                        UpdateAvailableDriveType()

                    Case "nodeDriveMix"
                        rbLotsofDisks.Checked = False
                        rbHigherCapacityDisks.Checked = False
                        ' Any mix text not starting with "Lots of", including empty text,
                        ' selects higher-capacity disks.
                        If sNodeText.StartsWith("Lots of") Then
                            rbLotsofDisks.Checked = True
                        Else
                            rbHigherCapacityDisks.Checked = True
                        End If
                        UpdateSelectedDriveType()

                End Select

            Next

            ' The wizard always ends on step 5 once the record matches, even if it held none
            ' of the known nodes.
            CapacityWizardStep = 5
            UpdateCapacityWizardScreen()
            pbMagicWand.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Sets decimal unit suffixes when rbBase10 is checked and binary ones otherwise, so base 2
    ''' also applies when neither button is checked. Label2 is the only label updated here.
    ''' </summary>
    Private Sub setBaseLabels()
        If Me.rbBase10.Checked Then
            sG = "GB"
            sT = "TB"
            sM = "MB"
        Else
            sG = "GiB"
            sT = "TiB"
            sM = "MiB"
        End If
        Label2.Text = sT
    End Sub

    ''' <summary>
    ''' Switching units unchecks one button and checks the other, so both handlers can run and
    ''' the labels and platform list are rebuilt twice per switch.
    ''' </summary>
    Private Sub rbBase2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase2.CheckedChanged
        setBaseLabels()
        capacityUpdated()
    End Sub

    Private Sub rbBase10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBase10.CheckedChanged
        setBaseLabels()
        capacityUpdated()
    End Sub

    ''' <summary>
    ''' Wraps any node with the text shown in list controls, defaulting to the node's own
    ''' ToString. A Nothing node leaves both fields empty, so ToString falls back to the type
    ''' name. CompareTo compares the other item against this one, so sorting puts items in
    ''' descending text order.
    ''' </summary>
    Public Class SynergyDataManagerItem
        Implements IComparable
        Private strDisplayText As String = Nothing
        Private node As Object = Nothing

        Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
            If (node IsNot Nothing) Then
                Me.node = node
                If (strText IsNot Nothing) Then
                    Me.strDisplayText = strText
                Else
                    Me.strDisplayText = node.ToString()
                End If
            End If
        End Sub

        Public Function GetNode() As Object
            Return Me.node
        End Function

        Public Overrides Function ToString() As String
            Return If(Me.strDisplayText Is Nothing, MyBase.ToString(), Me.strDisplayText)
        End Function

        Public Function CompareTo(ByVal other As Object) As Integer Implements IComparable.CompareTo
            Return String.Compare(other.ToString(), Me.ToString())
        End Function
    End Class

    ''' <summary>
    ''' Same node wrapper as SynergyDataManagerItem, with an ordering for platform names that
    ''' carry a dotted part.
    ''' </summary>
    Public Class SynergyDataManagerPlatform
        Implements IComparable
        Private strDisplayText As String = Nothing
        Private node As Object = Nothing

        Public Sub New(ByVal node As Object, Optional ByVal strText As String = Nothing)
            If (node IsNot Nothing) Then
                Me.node = node
                If (strText IsNot Nothing) Then
                    Me.strDisplayText = strText
                Else
                    Me.strDisplayText = node.ToString()
                End If
            End If
        End Sub

        Public Function GetNode() As Object
            Return Me.node
        End Function

        Public Overrides Function ToString() As String
            Return If(Me.strDisplayText Is Nothing, MyBase.ToString(), Me.strDisplayText)
        End Function

        ''' <summary>
        ''' When both names have a dot after their first character, the comparison runs in
        ''' stages. First the text before the dot, in descending order. Then the dotted segment,
        ''' ascending. Then the first run of digits as an integer, larger first. Finally the
        ''' tail from each name's last digit onward. Names without such a dot compare as plain
        ''' text in ascending order.
        ''' </summary>
        Public Function CompareTo(ByVal other As Object) As Integer Implements IComparable.CompareTo


            Dim str1 As String = Me.ToString
            Dim str2 As String = other.ToString


            'Check if there is a dot in string
            Dim digitChars() As Char = {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c}

            ' IndexOfAny treats the string "." as a set of characters, so this finds the first
            ' dot; 0 or -1 sends the pair to the plain comparison.
            Dim dotIndex1 As Integer = str1.IndexOfAny(".")
            Dim dotIndex2 As Integer = str2.IndexOfAny(".")

            If dotIndex1 > 0 And dotIndex2 > 0 Then

                Dim firstpart1 As String = str1.Substring(0, dotIndex1)
                Dim firstpart2 As String = str2.Substring(0, dotIndex2)

                Dim Compare1 As Object = String.Compare(firstpart2, firstpart1)
                If Compare1 <> 0 Then
                    Return Compare1
                End If

                Dim secondpart1 As String = str1.Substring(dotIndex1, (If(str1.IndexOfAny(digitChars, dotIndex1) < 0, str1.Length, str1.IndexOfAny(digitChars, dotIndex1)) - dotIndex1))
                secondpart1 = secondpart1.Substring(0, secondpart1.LastIndexOfAny(digitChars) + 1)

                Dim secondpart2 As String = str2.Substring(dotIndex2, (If(str2.IndexOfAny(digitChars, dotIndex2) < 0, str2.Length, str2.IndexOfAny(digitChars, dotIndex2)) - dotIndex2))
                secondpart2 = secondpart2.Substring(0, secondpart2.LastIndexOfAny(digitChars) + 1)

                Dim Compare2 As Object = String.Compare(secondpart1, secondpart2)
                If Compare2 <> 0 Then
                    Return Compare2
                End If

                Dim regx As Regex
                Dim sK1 As String
                Dim sK2 As String

                Dim k1 As Integer
                Dim k2 As Integer

                Try
                    ' Reached only when the text before the dot matches. The first digit run
                    ' in each whole name is parsed, and k2 - k1 puts the larger number first.
                    regx = New Regex("[\d]+")
                    '206 1.1a
                    sK1 = regx.Match(str1).ToString
                    sK2 = regx.Match(str2).ToString

                    k1 = Integer.Parse(sK1)
                    k2 = Integer.Parse(sK2)

                    Dim Compare3 As Object = k2 - k1
                    If Compare3 <> 0 Then
                        Return Compare3
                    End If


                    ' The last tie-break compares each name from its final digit onward,
                    ' ascending, so a trailing letter after the last digit decides the order.
                    Return String.Compare(str1.Substring(str1.LastIndexOfAny(digitChars)), str2.Substring(str2.LastIndexOfAny(digitChars)))

                Catch ex As FormatException

                    ' A name with no digits yields an empty match, which Integer.Parse
                    ' rejects; the pair then compares as equal.
                    Return 0
                End Try
            Else
                Return String.Compare(str1, str2)
            End If


        End Function
    End Class

End Class
