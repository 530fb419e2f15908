Imports CalreRix
Imports CalreRix.SDS_Globals
Imports GaldaLor.Synergy.Data.DM
Imports CalreRix.FilerDataSet
Imports CalreRix.CLI.Output
Module CLI_Aggregates
    Public Sub Output_Aggregates(ByVal FilerDS As CalreRix.FilerDataSet)
        Try
            ' Creation commands are generated for every aggregate before any snapshot-reserve
            ' command. An exception in either step skips whatever generation remains and shows
            ' only a fixed message, because the exception details are discarded.
            Aggr_Create(FilerDS)
            Aggr_SnapReserve(FilerDS)
        Catch ex As Exception
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try


    End Sub
    ''' <summary>
    ''' Each aggregate row yields one or more aggr commands, written to the command file of the
    ''' controller that owns it. With a fixed layout, a single create or add covers the whole
    ''' aggregate. With an advanced layout, raid groups are batched and raidsize is adjusted between
    ''' batches.
    ''' </summary>
    Private Sub Aggr_Create(ByVal FilerDS As CalreRix.FilerDataSet)
        Dim cmd As String
        Dim newFilerName As String
        Dim ONTAPSize As String
        Dim minDisks As String
        Dim rpm_cmd As String = ""

        Dim mirror_cmd As String = ""
        Dim raid_cmd As String = ""
        Dim disktype As String = ""
        '' sort dataview
        Dim Aggr_DV As New DataView(FilerDS.Aggregate)
        ' When the setting is on, aggregates are processed in name order. Otherwise they follow
        ' the table order.
        If ASPEN_Settings("OptionSortCLIOutput") Then
            Aggr_DV.Sort = "Name"
        End If
        Dim DB As New CalreRix.DBHelper(FilerDS)
        ' ToTable copies the view in its sorted order. Each untyped row is then copied by
        ' ItemArray into a fresh typed AggregateRow, so its columns can be read by name.
        For Each row As DataRow In Aggr_DV.ToTable.Rows
            Dim CurrentAggregateRow As AggregateRow
            Dim CurrentAggregateDataTable As New AggregateDataTable
            CurrentAggregateRow = CurrentAggregateDataTable.NewRow
            CurrentAggregateRow.ItemArray = row.ItemArray
            newFilerName = DB.GetHostnamebyFilerID(CurrentAggregateRow.FilerID)
            ' Every aggregate of the same controller shares this file name.
            Dim cmdsFileName As String = newFilerName & "_cmds.txt"
            disktype = WAFL.GetDiskType(CurrentAggregateRow.DiskType)
            minDisks = CStr(WAFL.MinDisksPerRG(CurrentAggregateRow.RAIDType))
            rpm_cmd = ""
            ' The drive speed flag is only added for FC disks whose drive record is found. For
            ' example, a DriveSpeed of 15 gives " -R 15000", with its leading space.
            If disktype = "FC" Then
                disktype = "FCAL"
                Dim Disk As DriveRow = SynergyDataManager.getInstance.getDiskDrive(CurrentAggregateRow.DiskType)
                If Disk IsNot Nothing Then
                    rpm_cmd = " -R " & CInt(Disk.DriveSpeed * 1000)
                End If

            End If

            ' Any RAIDType other than RAID4 or RAID0 falls back to raid_dp.
            raid_cmd = "raid_dp"
            If CurrentAggregateRow.RAIDType = "RAID4" Then
                raid_cmd = "raid4"
            End If
            If (CurrentAggregateRow.RAIDType = "RAID0") Then
                raid_cmd = "raid0"
            End If

            mirror_cmd = ""
            If CurrentAggregateRow.SyncMirrored = True Then
                mirror_cmd = "-m"
            End If
            ' Here the aggregate's own RGSize applies to every disk, and one ONTAP size comes from
            ' its disk type.
            If CurrentAggregateRow.AdvRGLayout = False Then 'old method where RG size is fixed
                ONTAPSize = CStr(WAFL.helperGetDiskOntapSize_GB(CurrentAggregateRow.DiskType, FilerDS))

                ' Existing and root aggregates are only grown, never created.
                If CurrentAggregateRow.ExistingObject Or CurrentAggregateRow.RootAggr Then
                    Dim diskCount As Integer = DB.getNumberOfdisksInAggregate(CurrentAggregateRow.AggregateID, True)
                    If CurrentAggregateRow.RootAggr Then
                        ' Three disks are deducted for a root aggregate. For example, 10 counted
                        ' disks lead to an add of 7.
                        diskCount = diskCount - 3
                    End If
                    ' When the count is zero or less, no command is written for this aggregate.
                    If diskCount > 0 Then
                        'due to changes in design are raid group size, these commands should be inserted it there are disks to be added to a root aggregate
                        If CurrentAggregateRow.RootAggr Then
                            ' For a root aggregate, raidsize is set before the add, so the new
                            ' disks are grouped at the planned size.
                            cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, CurrentAggregateRow.RGSize)
                            CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                        End If
                        cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, CurrentAggregateRow.RGSize, raid_cmd, rpm_cmd, diskCount, ONTAPSize)
                        CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                    End If

                Else
                    ' A new aggregate is created with all of its planned Disks in a single
                    ' command.
                    cmd = generateAggregateCreateCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, CurrentAggregateRow.RGSize, raid_cmd, rpm_cmd, CurrentAggregateRow.Disks, ONTAPSize, CType(CurrentAggregateRow.AggrType, SDS_Globals.AggregateType))
                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                End If
            Else
                ' ONTAPSize starts at "0" and is replaced by the ONTAP size of the first new raid
                ' group.
                ONTAPSize = CStr(0)

                Dim aggrCreated As Boolean = False
                Dim numberOfDisks As Integer = 0
                Dim previousRgSize As Integer = 0
                Dim bestRgSize As Integer = 0
                Dim currentRgSize As Integer = 0
                Dim disksinCurrentRaidgroup As Integer = 0
                Dim previousRaidGroupDisksCount As Integer = 0

                ' Consecutive new raid groups that share both RGSize and ONTAPSizeGB are added up
                ' into one batch. A change in either value writes out the batch collected so far.
                ' The last batch is written after the loop.
                For Each RG_Row As FilerDataSet.RaidGroupRow In FilerDS.RaidGroup.[Select]("AggregateID = " & CurrentAggregateRow.AggregateID)
                    '' processing existing aggrs , if exist then just  appended disks to existing aggrs
                    If RG_Row.ExistingObject Then
                        ' An existing raid group contributes no disks. It only marks the aggregate
                        ' as existing, so every later batch becomes an add rather than a create.
                        aggrCreated = True
                    Else
                        disksinCurrentRaidgroup = DB.getNumberOfdisksInRaidGroup(CLng(RG_Row.RAIDGroupID))
                        ''first raidgroup in the aggr
                        If bestRgSize = 0 Then
                            bestRgSize = RG_Row.RGSize
                            ONTAPSize = RG_Row.ONTAPSizeGB
                            If CurrentAggregateRow.RootAggr Then
                                ' As in the fixed layout, three disks are deducted from the first
                                ' raid group of a root aggregate.
                                numberOfDisks = disksinCurrentRaidgroup - 3
                            Else
                                numberOfDisks = disksinCurrentRaidgroup
                            End If


                        Else
                            ' The size or the ONTAP size differs from the open batch, so that
                            ' batch is written before a new one begins.
                            If bestRgSize <> RG_Row.RGSize Or ONTAPSize <> RG_Row.ONTAPSizeGB Then ''end of curr aggr
                                If aggrCreated = False Then
                                    If CurrentAggregateRow.RootAggr Then
                                        cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, CurrentAggregateRow.RGSize)
                                        CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                                    End If

                                    'due to changes in design are raid group size, these commands should be inserted and replace cmd var
                                    If CurrentAggregateRow.RootAggr Then
                                        ' A root aggregate is grown through the full add form,
                                        ' while any other aggregate is created by its first batch.
                                        cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, bestRgSize, raid_cmd, rpm_cmd, numberOfDisks, ONTAPSize)
                                    Else
                                        cmd = generateAggregateCreateCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, bestRgSize, raid_cmd, rpm_cmd, numberOfDisks, ONTAPSize, CType(CurrentAggregateRow.AggrType, SDS_Globals.AggregateType))
                                    End If
                                    aggrCreated = True
                                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                                Else
                                    ' Once the aggregate exists, the short add form is used. It
                                    ' relies on the aggregate's current raidsize instead of
                                    ' repeating the type flags.
                                    cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, numberOfDisks, ONTAPSize)
                                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                                End If

                                ' The previous raid group had fewer disks than the batch size, and
                                ' also fewer than the new size. The aggregate is first shrunk to
                                ' that count, then minDisks disks are added at the new ONTAP size,
                                ' and finally it is raised to the new size. The rest of the
                                ' current group is carried into the next batch.
                                If (previousRaidGroupDisksCount <> bestRgSize And previousRaidGroupDisksCount < RG_Row.RGSize) Then

                                    'first, update rgsize using old size raidgroup based on number of disks in raid group
                                    cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, previousRaidGroupDisksCount)
                                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)


                                    ' add minDisks number of disks at ONTAP size of current rgsize
                                    cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, minDisks, RG_Row.ONTAPSizeGB)
                                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)

                                    'update rg size again to current rgsize
                                    cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, RG_Row.RGSize)
                                    'deduct not added disks from the number of disks in current raidgroup to be added in next command.
                                    numberOfDisks = CInt(disksinCurrentRaidgroup - minDisks)
                                ElseIf (previousRaidGroupDisksCount <> bestRgSize And previousRaidGroupDisksCount >= RG_Row.RGSize) Then
                                    'in case first disk count less than best size and second one greater than best size
                                    'example, if best size is 5, first raid group size is 2, second one is 7, then those 7 disks cannot be added at once, best unit to be added is 5 disks
                                    'thus added best size until disks of the next raidgroup will hit best size, then size increase to the value of the next one.

                                    cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, RG_Row.RGSize)
                                    ' The whole current group starts the new batch at the new
                                    ' raidsize.
                                    numberOfDisks = disksinCurrentRaidgroup
                                ElseIf (previousRaidGroupDisksCount = bestRgSize) Then
                                    'example, raid group of size 3 and 8, adding disks in aggr would be 3,3,2, then 5 then 3s. 
                                    cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, RG_Row.RGSize)
                                    numberOfDisks = disksinCurrentRaidgroup
                                End If

                                CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                                ' These two values become the reference that later raid groups are
                                ' compared against.
                                bestRgSize = RG_Row.RGSize
                                ONTAPSize = RG_Row.ONTAPSizeGB
                            Else ''within same aggr raid groups
                                ' This group matches the open batch, so its disks are added to the
                                ' pending count.
                                numberOfDisks = numberOfDisks + disksinCurrentRaidgroup
                            End If

                        End If
                        ' Only new raid groups update this count, so an existing group never
                        ' affects the comparisons at the next boundary.
                        previousRaidGroupDisksCount = disksinCurrentRaidgroup
                    End If
                Next

                ' The pending batch is written out here. Nothing is written when no new raid group
                ' contributed disks.
                If numberOfDisks > 0 And bestRgSize > 0 And ONTAPSize > 0 Then
                    If aggrCreated = False Then
                        If CurrentAggregateRow.RootAggr Then
                            cmd = generateAggregateUpdateRGSizeCmd(CurrentAggregateRow.Name, CurrentAggregateRow.RGSize)
                            CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
                            cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, bestRgSize, raid_cmd, rpm_cmd, numberOfDisks, ONTAPSize)
                        Else
                            cmd = generateAggregateCreateCmd(CurrentAggregateRow.Name, mirror_cmd, disktype, bestRgSize, raid_cmd, rpm_cmd, numberOfDisks, ONTAPSize, CType(CurrentAggregateRow.AggrType, SDS_Globals.AggregateType))
                        End If
                    Else
                        cmd = generateAggregateAddCmd(CurrentAggregateRow.Name, numberOfDisks, ONTAPSize)
                    End If
                    CLI_Output_Engine.print_to_file(cmdsFileName, cmd)

                End If
            End If

        Next
    End Sub
    ''' <summary>
    ''' One snap reserve line is written per aggregate, in the same order as Aggr_Create. For
    ''' example, aggregate aggr1 with a reserve of 5 gives "snap reserve -A aggr1 5".
    ''' </summary>
    Private Sub Aggr_SnapReserve(ByVal FilerDS As CalreRix.FilerDataSet)
        Dim cmd As String
        Dim newFilerName As String
        '' sort dataview
        Dim Aggr_DV As New DataView(FilerDS.Aggregate)
        If ASPEN_Settings("OptionSortCLIOutput") Then
            Aggr_DV.Sort = "Name"
        End If

        Dim DB As New CalreRix.DBHelper(FilerDS)
        For Each row As DataRow In Aggr_DV.ToTable.Rows
            Dim CurrentAggregateRow As AggregateRow
            Dim CurrentAggregateDataTable As New AggregateDataTable
            CurrentAggregateRow = CurrentAggregateDataTable.NewRow
            CurrentAggregateRow.ItemArray = row.ItemArray
            newFilerName = DB.GetHostnamebyFilerID(CurrentAggregateRow.FilerID)
            Dim cmdsFileName As String = newFilerName & "_cmds.txt"

            cmd = "snap reserve -A " & CurrentAggregateRow.Name & " " & CStr(CurrentAggregateRow.SnapReserve)
            CLI_Output_Engine.print_to_file(cmdsFileName, cmd)
        Next
    End Sub

    ''' <summary>
    ''' This is the full add form. The empty mirror and rpm strings still leave their separating
    ''' spaces. For example: "aggr add aggr1 -m -T FCAL -r 16 -t raid_dp  -R 15000 8@272".
    ''' </summary>
    Private Function generateAggregateAddCmd(ByVal aggrName As String, ByVal mirror As String, ByVal disktype As String, ByVal rgsize As Integer, ByVal raidtype As String, ByVal rpm As String, ByVal diskcount As Integer, ByVal ONTAPSize As String) As String
        Dim cmd As String = ""
        cmd = "aggr add " & aggrName & " " & mirror & " -T " & disktype & " -r " & rgsize & " -t " & raidtype & " " & rpm & " " & diskcount & "@" & ONTAPSize
        Return cmd
    End Function

    Private Function generateAggregateCreateCmd(ByVal aggrName As String, ByVal mirror As String, ByVal disktype As String, ByVal rgsize As Integer, ByVal raidtype As String, ByVal rpm As String, ByVal diskcount As Integer, ByVal ONTAPSize As String, ByVal aggrType As SDS_Globals.AggregateType) As String
        Dim cmd As String = ""
        cmd = "aggr create " & aggrName & " " & mirror & " -T " & disktype & " -r " & rgsize & " -t " & raidtype & " " & rpm
        ' An SSDCache aggregate gets " -B 64" ahead of the disk count.
        If aggrType = SDS_Globals.AggregateType.SSDCache Then
            cmd = cmd & " -B 64"
        End If
        cmd = cmd & " " & diskcount & "@" & ONTAPSize
        Return cmd
    End Function
    ''' <summary>
    ''' This short overload adds disks as count@size and takes every other setting from the
    ''' aggregate itself.
    ''' </summary>
    Private Function generateAggregateAddCmd(ByVal aggrName As String, ByVal diskcount As Integer, ByVal ONTAPSize As String) As String
        Dim cmd As String = ""
        cmd = "aggr add " & aggrName & " " & diskcount & "@" & ONTAPSize
        Return cmd
    End Function
    ''' <summary>
    ''' The raidsize option decides how the disks added afterwards are split into raid groups.
    ''' </summary>
    Private Function generateAggregateUpdateRGSizeCmd(ByVal aggrName As String, ByVal rgsize As Integer) As String
        Dim cmd As String = ""
        cmd = "aggr options " & aggrName & " raidsize " & CStr(rgsize)
        Return cmd
    End Function

End Module
