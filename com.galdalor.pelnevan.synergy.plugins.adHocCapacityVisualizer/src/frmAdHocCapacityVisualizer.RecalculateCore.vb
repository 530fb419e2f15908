Imports com.galdalor.pelnevan.synergy.dbapi20.DM
Imports Dundas.Gauges.WinControl
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports WeifenLuo.WinFormsUI.Docking

Partial Public Class frmAdHocCapacityVisualizer
    Inherits com.galdalor.pelnevan.synergy.pluginAPI.SynergyForm

#Region "Membervar's"



#End Region

#Region "recalculateUtilization"

    ''' <summary>
    ''' Reads the drive and hot-spare counts from the gauge indicators rather than recomputing them.
    ''' It sets Thousand from the chosen base and, for base-10, converts the capacity and per-disk
    ''' reserve the same way as the internal/external variant.
    ''' </summary>
    Private Function recalculateCore() As RecalculateClass
        Dim rcResult As New RecalculateClass

        rcResult.bMirroring = IsMirroringSelected()

        If rcResult.bMirroring Then
            ' When mirroring is selected, the count comes from the sub-total gauge instead of the
            ' total gauge.
            rcResult.TotalDrives = gcSubTotalDrives.NumericIndicators.Item("Indicator1").Value
        Else
            rcResult.TotalDrives = gcTotalDrives.NumericIndicators.Item("Indicator1").Value
        End If
        rcResult.TotalHotSpares = gcTotalHotSpares.NumericIndicators.Item("Indicator1").Value

        ' The vendor text must be exactly "EMC" or "GaldaLor". Any other value leaves RaidGroups and ParityDrives
        ' untouched, so TotalParityDrives becomes whatever ParityDrives held on construction.
        Select Case cbVendor.Text
            Case "EMC"
                Select Case cbRAIDType.Text
                    Case EMC_RAID_0
                        rcResult.ParityDrives = 0
                        'Striping with no parity
                    Case EMC_RAID_1
                        ' Half of the non-spare drives are counted as parity, rounded up. For
                        ' example, 11 drives with 1 spare give 10 / 2 = 5 parity drives.
                        rcResult.ParityDrives = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / 2)
                        'basically like raid 0, but striped and mirrored effectively doubling your parity
                    Case EMC_RAID_10
                        rcResult.ParityDrives = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / 2)
                        'raid1 then raid 0: each raid 1 pair mirrors itself then puts its blocks onto all the raid 1's
                    Case EMC_RAID_3
                        ' RaidGroups is the number of RAID groups: the non-spare drives divided by the
                        ' group size, rounded up. For example, 14 drives, 2 spares and a group
                        ' size of 6 give 12 / 6 = 2 groups, so 2 parity drives.
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups
                        'parity in a single additional drive, RAID 0 across multiple RAID 3 groups.
                    Case EMC_RAID_5
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups
                        'no read/write to seperate drives, RAID 0 across multiple RAID 5 groups. 
                    Case EMC_RAID_6
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        ' There are two parity drives per group, so the 2-group example above
                        ' gives 4.
                        rcResult.ParityDrives = rcResult.RaidGroups * 2

                End Select
            Case "GaldaLor"
                Select Case cbRAIDType.Text
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        'we want one parrity drive per RAID group
                        rcResult.ParityDrives = rcResult.RaidGroups
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                        '   Raid-DP
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups * 2
                        'two parity drives for every group of drives, everything else data.
                End Select

                ' A clustered platform that has exactly one RAID group doubles both the group
                ' count and the parity. For example, one RAID-DP group goes from 2 to 4 parity
                ' drives. IsClustered must equal "yes" exactly, including case.
                Dim GaldalorPlatform As BoundPlatformOSRow = getSelectedPlatform()
                If Not GaldalorPlatform Is Nothing Then
                    If GaldalorPlatform.PlatformModelRow.IsClustered.Equals("yes") And rcResult.RaidGroups = 1 Then
                        rcResult.RaidGroups = rcResult.RaidGroups * 2
                        rcResult.ParityDrives = rcResult.ParityDrives * 2
                    End If
                End If
        End Select
        'notice that these are all doubles, this avoids casting when we calculate rsa
        rcResult.TotalParityDrives = rcResult.ParityDrives

        ' As in the internal/external variant, this difference is floored at zero.
        rcResult.TotalDataDrives = Math.Max(rcResult.TotalDrives - (rcResult.TotalParityDrives + rcResult.TotalHotSpares), 0)

        'added error handiling for these possibly being null
        If Not getSelectedDrive() Is Nothing Then
            ' Dividing KiB by 1048576 (1024 × 1024) gives GiB, so 1048576 KiB becomes 1.
            rcResult.RightSizedDriveCapacity = getSelectedDrive().DriveRow.RightSizedCapacity_KiB / 1048576
        End If
        ' The marketing capacity is only read when a positive right-sized capacity was found.
        ' Otherwise it keeps its initial value.
        If rcResult.RightSizedDriveCapacity > 0 Then
            If Not getSelectedDrive() Is Nothing Then
                rcResult.MarketingDriveCapacity = getSelectedDrive.DriveRow.MarketingCapacity_GB
            End If
        End If
        rcResult.Thousand = 1024
        If rbBase10.Checked Then
            rcResult.RightSizedDriveCapacity = rcResult.RightSizedDriveCapacity * GiB2GB
            rcResult.ReserveMBPerDisk = rcResult.ReserveMBPerDisk * MiB2MB
            rcResult.Thousand = 1000
        End If
        ' Marketing capacity is always divided by 1000, whichever base is chosen. For example, 10
        ' drives at 600 GB give 6.
        rcResult.TempMarketing = (rcResult.TotalDrives * rcResult.MarketingDriveCapacity / 1000)
        rcResult.TempRightSized = (rcResult.TotalDrives * rcResult.RightSizedDriveCapacity / rcResult.Thousand)
        rcResult.TempUsable = (rcResult.TotalDataDrives * rcResult.RightSizedDriveCapacity / rcResult.Thousand)
        ' Data drives times the per-disk reserve, divided by Thousand twice, takes MB down two
        ' unit steps.
        rcResult.TempOSReserve = (rcResult.TotalDataDrives * rcResult.ReserveMBPerDisk / rcResult.Thousand) / rcResult.Thousand
        ' The file-system reserve is 10% of what remains after the OS reserve. For example, usable
        ' 10 and OS reserve 0.5 give 0.95.
        rcResult.TempFSReserve = (rcResult.TempUsable - rcResult.TempOSReserve) * 0.1
        rcResult.TempOSFSReserve = rcResult.TempOSReserve + rcResult.TempFSReserve
        Return rcResult
    End Function

    ''' <summary>
    ''' Works from the shelf selection instead of the gauges. It splits drives between an optional
    ''' internal shelf and external shelves, halves the counts for mirroring, and applies the
    ''' base-10 conversion.
    ''' </summary>
    Private Function recalculateCoreInternalExternal() As RecalculateClass
        Dim oInternalDriveLine As BoundShelfDriveRow
        Dim nInternalDrive As Double
        Dim nInternalDriveNumberOfDrivesPerShelf As Integer
        Dim nExternalShelves As Integer
        Dim rcResult As New RecalculateClass

        rcResult.bMirroring = IsMirroringSelected()

        ' Everything starts at zero so that a missing internal disk or bad shelf text adds nothing
        ' to the totals.
        nExternalShelves = 0
        nInternalDrive = 0
        nInternalDriveNumberOfDrivesPerShelf = 0
        rcResult.InternalRightSizedCapacity = 0
        rcResult.ExternalDataDrives = 0
        rcResult.InternalDataDrives = 0

        oInternalDriveLine = getSelectedInternalDisk()


        'Changes to make it easier to add other variable capacity internal drives
        If Not oInternalDriveLine Is Nothing Then
            nInternalDrive = oInternalDriveLine.DriveRow.MarketingCapacity_GB
            ' Converts KiB to GiB the same way as the external drive.
            rcResult.InternalRightSizedCapacity = oInternalDriveLine.DriveRow.RightSizedCapacity_KiB / 1048576
            nInternalDriveNumberOfDrivesPerShelf = oInternalDriveLine.ShelfRow.DriveSlotCount
        End If

        Dim val As Integer

        If Integer.TryParse(cbQtyShelves.Text, val) Then
            ' Despite its name, this variable holds an external drive count (shelves ×
            ' DrivesPerShelf), not a shelf count. Non-numeric shelf text gives 0.
            nExternalShelves = cbQtyShelves.Text * DrivesPerShelf
        Else
            nExternalShelves = 0
        End If

        rcResult.TotalDrives = getTotalDrives()

        ' Mirroring halves every count, and assigning to an Integer rounds to even. For example,
        ' 48 becomes 24, but 5 internal slots become 2, not 3.
        If rcResult.bMirroring Then
            rcResult.TotalDrives = rcResult.TotalDrives / 2
            nExternalShelves = nExternalShelves / 2
            nInternalDriveNumberOfDrivesPerShelf = nInternalDriveNumberOfDrivesPerShelf / 2
        End If

        ' With no drives there can be no spares. Otherwise the remembered hot-spare intention is
        ' used.
        If rcResult.TotalDrives = 0 Then
            rcResult.TotalHotSpares = 0
        Else
            rcResult.TotalHotSpares = lastHotSparesIntention
        End If

        Select Case cbVendor.Text
            Case "EMC"
                Select Case cbRAIDType.Text
                    Case EMC_RAID_0
                        rcResult.ParityDrives = 0
                        'Striping with no parity
                    Case EMC_RAID_1
                        rcResult.ParityDrives = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / 2)
                        'basically like raid 0, but striped and mirrored effectively doubling your parity
                    Case EMC_RAID_10
                        rcResult.ParityDrives = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / 2)
                        'raid1 then raid 0: each raid 1 pair mirrors itself then puts its blocks onto all the raid 1's
                    Case EMC_RAID_3
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups
                        'parity in a single additional drive, RAID 0 across multiple RAID 3 groups.
                    Case EMC_RAID_5
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups
                        'no read/write to seperate drives, RAID 0 across multiple RAID 5 groups.
                    Case EMC_RAID_6
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups * 2
                        'same as raid 5 except there are two parity drives per raid group instead of one.
                End Select
            Case "GaldaLor"
                Select Case cbRAIDType.Text
                    Case GALDALOR_RAID_4, GALDALOR_RAID_4_MIRROR
                        ' RAID-4
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        'we want one parrity drive per RAID group
                        rcResult.ParityDrives = rcResult.RaidGroups
                    Case GALDALOR_RAID_DP, GALDALOR_RAID_DP_MIRROR
                        '   Raid-DP
                        rcResult.RaidGroups = RoundUp((rcResult.TotalDrives - rcResult.TotalHotSpares) / nUpDnDrivesPerRAIDGroup.Value)
                        rcResult.ParityDrives = rcResult.RaidGroups * 2
                End Select

                Dim GaldalorPlatform As BoundPlatformOSRow = getSelectedPlatform()
                If Not GaldalorPlatform Is Nothing Then
                    If GaldalorPlatform.PlatformModelRow.IsClustered.Equals("yes") And rcResult.RaidGroups = 1 Then
                        rcResult.RaidGroups = rcResult.RaidGroups * 2
                        rcResult.ParityDrives = rcResult.ParityDrives * 2
                    End If
                End If
        End Select

        'notice that these are all doubles, this avoids casting when we calculate rsa
        rcResult.TotalParityDrives = rcResult.ParityDrives
        ' The result is floored at zero so that parity plus spares larger than the drive count
        ' cannot give a negative data count.
        rcResult.TotalDataDrives = Math.Max(rcResult.TotalDrives - (rcResult.TotalParityDrives + rcResult.TotalHotSpares), 0)

        If Not getSelectedDrive() Is Nothing Then
            rcResult.RightSizedDriveCapacity = getSelectedDrive().DriveRow.RightSizedCapacity_KiB / 1048576
        End If
        ' Without a selected drive this whole block is skipped, so every Temp value and Thousand
        ' keep their initial values.
        If rcResult.RightSizedDriveCapacity > 0 Then
            'Easy way to introduce multiple internal sizes
            If Not getSelectedDrive() Is Nothing Then
                rcResult.MarketingDriveCapacity = getSelectedDrive.DriveRow.MarketingCapacity_GB
            End If
            If Not oInternalDriveLine Is Nothing Then
                ' Parity and spares are charged to the internal shelf when its drives are larger
                ' than the external ones or when there are no external drives; otherwise they are
                ' charged to the external drives. For example, 12 internal slots with 2 parity
                ' drives and 1 spare leave 9 internal data drives, and every external drive counts
                ' as data.
                If rcResult.InternalRightSizedCapacity > rcResult.RightSizedDriveCapacity Or nExternalShelves = 0 Then
                    rcResult.InternalDataDrives = Math.Max(nInternalDriveNumberOfDrivesPerShelf - (rcResult.TotalParityDrives + rcResult.TotalHotSpares), 0)
                    rcResult.ExternalDataDrives = nExternalShelves
                Else
                    rcResult.InternalDataDrives = nInternalDriveNumberOfDrivesPerShelf
                    rcResult.ExternalDataDrives = Math.Max(nExternalShelves - (rcResult.TotalParityDrives + rcResult.TotalHotSpares), 0)
                End If
            Else
                rcResult.InternalDataDrives = 0
                rcResult.ExternalDataDrives = Math.Max(nExternalShelves - (rcResult.TotalParityDrives + rcResult.TotalHotSpares), 0)
            End If
            ' The default is base-2. Base-10 converts the GiB capacities to GB and the MiB reserve
            ' to MB, then divides by 1000, so 1 GiB becomes about 1.0737 GB.
            rcResult.Thousand = 1024
            If rbBase10.Checked Then
                rcResult.RightSizedDriveCapacity = rcResult.RightSizedDriveCapacity * GiB2GB
                rcResult.InternalRightSizedCapacity = rcResult.InternalRightSizedCapacity * GiB2GB
                rcResult.ReserveMBPerDisk = rcResult.ReserveMBPerDisk * MiB2MB
                rcResult.Thousand = 1000
            End If


            ' Overwrites the getTotalDrives result with the halved external plus internal counts.
            ' TotalDataDrives, which the OS reserve uses, is still the earlier figure.
            rcResult.TotalDrives = nExternalShelves + nInternalDriveNumberOfDrivesPerShelf

            ' Internal and external marketing capacities are summed separately because the two
            ' kinds of drive can differ in size.
            rcResult.TempMarketing = ((nExternalShelves * rcResult.MarketingDriveCapacity) + (nInternalDrive * nInternalDriveNumberOfDrivesPerShelf)) / 1000
            rcResult.TempRightSized = ((nExternalShelves * rcResult.RightSizedDriveCapacity) + (rcResult.InternalRightSizedCapacity * nInternalDriveNumberOfDrivesPerShelf)) / rcResult.Thousand
            ' Usable capacity uses the split data-drive counts, so parity and spares are removed
            ' only from the side chosen above.
            rcResult.TempUsable = ((rcResult.ExternalDataDrives * rcResult.RightSizedDriveCapacity) + (rcResult.InternalDataDrives * rcResult.InternalRightSizedCapacity)) / rcResult.Thousand
            ' This uses TotalDataDrives, not the internal and external split, so the OS reserve
            ' can count different drives than the usable capacity does.
            rcResult.TempOSReserve = ((rcResult.TotalDataDrives * rcResult.ReserveMBPerDisk) / rcResult.Thousand) / rcResult.Thousand
            rcResult.TempFSReserve = (rcResult.TempUsable - rcResult.TempOSReserve) * 0.1
            rcResult.TempOSFSReserve = (rcResult.TempOSReserve + rcResult.TempFSReserve)

        End If
        Return rcResult
    End Function

#End Region

End Class
