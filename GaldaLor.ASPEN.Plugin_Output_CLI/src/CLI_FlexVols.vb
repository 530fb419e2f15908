Imports GaldaLor.ASPEN.CalreRix
Imports GaldaLor.ASPEN.CalreRix.ASPEN_Util
Imports System.Data


''' <summary>
''' Writes the volume section of each controller's command script from the FlexVol table of the
''' plan. Output_Flexvols runs nine passes in a fixed order. Each pass walks every volume row,
''' sorted by name when the sort setting is on. It resolves the controller host name through the
''' shared DBHelper and sends one kind of command to that host's _cmds.txt file through
''' print_to_file. Because each pass finishes all volumes before the next begins, a script lists
''' every create or resize line first, then all snap reserve lines, and so on through the SIS
''' schedules; volumes with a Size of zero are skipped by most passes.
''' </summary>
Module CLI_FlexVols

#Region "Volume Manipulation"
    ''' <summary>
    ''' Entry point for the volume commands. One DBHelper is built here and shared by every pass.
    ''' The calls run in sequence, so create and resize lines come before the settings that name the
    ''' volume; changing this order changes the order of the script.
    ''' </summary>
    Sub Output_Flexvols(ByVal FilerDS As FilerDataSet)   'Volume manipulation commands

        Try

            Dim helper As New DBHelper(FilerDS)

            Output_FlexvolCreate(FilerDS, helper)
            Output_VolumeSnapReserve(FilerDS, helper)
            Output_VolumeSnapAutoDelete(FilerDS, helper)
            Output_VolumeAutoGrow(FilerDS, helper)
            Output_VolumeOptions(FilerDS, helper)
            Output_VolumeSecurityStyle(FilerDS, helper)
            Output_SnapshotSchedule(FilerDS, helper)
            Output_SIS(FilerDS, helper)
            Output_SIS_Schedule(FilerDS, helper)

        Catch ex As Exception
            ' Any exception from any pass ends up here. The remaining passes are skipped, the
            ' exception detail is discarded and only a generic message box is shown.
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try


    End Sub

    ''' <summary>
    ''' Writes one size command for each volume with a nonzero Size. Root volumes get a bare 'vol
    ''' size name size unit'. Other volumes get 'vol size' when ExistingObject is set and 'vol
    ''' create' otherwise, and both forms carry the guarantee flag and the aggregate text from
    ''' expAggregate.
    ''' </summary>
    Private Sub Output_FlexvolCreate(ByVal FilerDS As FilerDataSet, helper As DBHelper)   'Create the Flexvol
        
        Dim FilerName As String
        Dim cmdsFileName As String
        Dim myFlexvolStr As String

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        ' The sort setting is read again in every pass; when it is off, rows come in the table's
        ' own order.
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        ' ToTable makes a detached copy of the view's rows in sort order. Each row's values are
        ' copied into a new typed FlexVolRow of a fresh FlexVolDataTable so the typed accessors
        ' can be used; that row is never added to any table.
        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            ' Every command for volumes on the same controller goes to the same file, named from
            ' the host name plus _cmds.txt.
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            ' A Size of zero means no size command at all for this volume.
            If myFlexvolRow.Size <> 0 Then
                If myFlexvolRow.RootVolume = True Then
                    myFlexvolStr = "vol size " + myFlexVolRow.Name + " " + myFlexVolRow.Size.ToString + ConvertToShortUnit(myFlexVolRow.Unit)
                Else
                    ' Check if we should add a volume guarantee parameter
                    Dim strGuarantee As String = " "

                    ' strGuarantee defaults to a single space so the name and the aggregate stay
                    ' separated. Only a Guarantee of exactly 'none' adds the -s none flag; a null
                    ' or any other value keeps the default.
                    If Not myFlexvolRow.IsGuaranteeNull Then
                        If myFlexvolRow.Guarantee = "none" Then
                            strGuarantee = " -s none "
                        End If
                    End If

                    If myFlexvolRow.ExistingObject = True Then
                        myFlexvolStr = "vol size " + myFlexVolRow.Name + strGuarantee + myFlexVolRow.expAggregate + " " + myFlexVolRow.Size.ToString + ConvertToShortUnit(myFlexVolRow.Unit)
                    Else
                        ' Example: name vol1, Guarantee 'none', aggregate aggr1 and Size 100 give
                        ' 'vol create vol1 -s none aggr1 100', followed by the short unit returned
                        ' by ConvertToShortUnit.
                        myFlexvolStr = "vol create " + myFlexVolRow.Name + strGuarantee + myFlexVolRow.expAggregate + " " + myFlexVolRow.Size.ToString + ConvertToShortUnit(myFlexVolRow.Unit)
                    End If
                End If

                print_to_file(cmdsFileName, myFlexvolStr)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the snapshot reserve of every nonzero-sized volume as a percentage.
    ''' </summary>
    Private Sub Output_VolumeSnapReserve(ByVal FilerDS As FilerDataSet, helper As DBHelper)     'Set Volume Snap Reserve

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim myFlexvolStr As String

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        ' This uses the same detached typed-row copy as Output_FlexvolCreate.
        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myFlexvolRow.Size <> 0 Then
                ' SnapReserve is held as a fraction and multiplied by 100, so a stored 0.2 is
                ' written as 'snap reserve vol1 20'.
                myFlexvolStr = "snap reserve " + myFlexVolRow.Name + " " + (myFlexVolRow.SnapReserve * 100).ToString
                print_to_file(cmdsFileName, myFlexvolStr)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the snapshot autodelete settings of each nonzero-sized volume. When
    ''' SnapshotAutoDelete is true, it writes an 'on' line followed by one line per parameter that
    ''' is set; when it is false, it writes a single 'off' line.
    ''' </summary>
    Private Sub Output_VolumeSnapAutoDelete(ByVal FilerDS As FilerDataSet, helper As DBHelper)    'Set Volume Snapshot auto delete

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim myFlexvolStr As String

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myFlexvolRow.Size <> 0 Then
                If myFlexVolRow.SnapshotAutoDelete = True Then
                    ' myFlexvolStr holds only the prefix 'snap autodelete name'. Each parameter
                    ' line below appends its own keyword and value to this prefix.
                    myFlexvolStr = "snap autodelete " + myFlexVolRow.Name
                    print_to_file(cmdsFileName, myFlexvolStr + " on ")


                    ' A null Commitment and an empty Commitment both mean no commitment line.
                    If Not myFlexVolRow.IsCommitmentNull AndAlso myFlexVolRow.Commitment <> "" Then
                        print_to_file(cmdsFileName, myFlexvolStr + " commitment " + myFlexVolRow.Commitment)
                    End If

                    ' The destroy_list line is written only for a commitment of 'destroy'. In that
                    ' case a null or empty DestroyList becomes 'destroy_list none' rather than
                    ' being left out.
                    If Not myFlexVolRow.IsCommitmentNull AndAlso myFlexVolRow.Commitment <> "" AndAlso myFlexVolRow.Commitment = "destroy" Then
                        If Not myFlexVolRow.IsDestroyListNull AndAlso myFlexVolRow.DestroyList <> "" Then
                            print_to_file(cmdsFileName, myFlexvolStr + " destroy_list " + myFlexVolRow.DestroyList)
                        Else
                            print_to_file(cmdsFileName, myFlexvolStr + " destroy_list none")
                        End If

                    End If


                    If Not myFlexVolRow.IsTriggerNull AndAlso myFlexVolRow.Trigger <> "" Then
                        print_to_file(cmdsFileName, myFlexvolStr + " trigger " + myFlexVolRow.Trigger)
                    End If

                    If Not myFlexVolRow.IsTargetFreeSpaceNull AndAlso myFlexVolRow.TargetFreeSpace > 0 Then
                        ' TargetFreeSpace is written only when it is above zero. It goes through
                        ' CInt, so a fractional value is rounded to a whole number.
                        print_to_file(cmdsFileName, myFlexvolStr + " target_free_space " + CInt(myFlexVolRow.TargetFreeSpace).ToString)
                    End If

                    If Not myFlexVolRow.IsDeleteOrderNull AndAlso myFlexVolRow.DeleteOrder <> "" Then
                        print_to_file(cmdsFileName, myFlexvolStr + " delete_order " + myFlexVolRow.DeleteOrder)
                    End If

                    ' Unlike the other parameters, a null or empty DeferDelete still writes a
                    ' line, 'defer_delete scheduled'.
                    If Not myFlexVolRow.IsDeferDeleteNull AndAlso myFlexVolRow.DeferDelete <> "" Then
                        print_to_file(cmdsFileName, myFlexvolStr + " defer_delete " + myFlexVolRow.DeferDelete)
                        ' The prefix line follows only when defer_delete is 'prefix' and a
                        ' non-empty Prefix is given.
                        If myFlexVolRow.DeferDelete = "prefix" AndAlso myFlexVolRow.Prefix <> "" Then
                            print_to_file(cmdsFileName, myFlexvolStr + " prefix " + myFlexVolRow.Prefix)
                        End If
                    Else
                        print_to_file(cmdsFileName, myFlexvolStr + " defer_delete scheduled")
                    End If

                Else     ' turn off snapshot autodelete parameter
                    myFlexvolStr = "snap autodelete " + myFlexVolRow.Name + " off"
                    print_to_file(cmdsFileName, myFlexvolStr)
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes one vol autosize line for each nonzero-sized volume. The line ends in 'off' when
    ''' VolumeAutoGrow is false; otherwise it ends in 'on', preceded by the optional -i increment
    ''' and -m maximum.
    ''' </summary>
    Private Sub Output_VolumeAutoGrow(ByVal FilerDS As FilerDataSet, helper As DBHelper)      'Set Volume autogrow policy

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim growIncrementStr As String = ""
        Dim growMaxStr As String = ""

        Dim outString As String = ""

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myFlexvolRow.Size <> 0 Then
                If myFlexVolRow.VolumeAutoGrow = True Then

                    outString = "vol autosize " + myFlexVolRow.Name

                    ' The increment is added only when its value is nonzero and a unit is given,
                    ' and the same rule holds for the maximum below. Each is left out
                    ' independently, so a volume with neither gives 'vol autosize vol1 on'.
                    If myFlexVolRow.VolumeAutoGrowIncrement <> 0 And myFlexVolRow.VolumeAutoGrowIncrementUnit <> "" Then
                        growIncrementStr = myFlexVolRow.VolumeAutoGrowIncrement + ConvertToShortUnit(myFlexVolRow.VolumeAutoGrowIncrementUnit)
                        outString = outString + " -i " + growIncrementStr
                    End If
                    If myFlexVolRow.VolumeAutoGrowMax <> 0 And myFlexVolRow.VolumeAutoGrowMaxUnit <> "" Then
                        growMaxStr = myFlexVolRow.VolumeAutoGrowMax + ConvertToShortUnit(myFlexVolRow.VolumeAutoGrowMaxUnit)
                        outString = outString + " -m " + growMaxStr
                    End If
                    outString = outString + " on"
                Else
                    outString = "vol autosize " + myFlexVolRow.Name + " off"
                End If

                print_to_file(cmdsFileName, outString)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes each volume's snapshot schedule as weekly, nightly and hourly counts. The hourly
    ''' times are appended after '@' when HourlySchedule is not empty.
    ''' </summary>
    Private Sub Output_SnapshotSchedule(ByVal FilerDS As FilerDataSet, helper As DBHelper)   'Set Volume snapshot schedule

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim mySnapschedtr As String

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myFlexvolRow.Size <> 0 Then
                ' Example: counts 0, 2 and 6 with HourlySchedule '8,12,16,20' give 'snap sched
                ' vol1 0 2 6@8,12,16,20'. With an empty HourlySchedule the line ends at 6.
                mySnapschedtr = "snap sched " + myFlexVolRow.Name + " " + CStr(myFlexVolRow.WeeklySnapshots) + " " + CStr(myFlexVolRow.NightlySnapshots) + " " + CStr(myFlexVolRow.HourlySnapshots) & IIf(myFlexVolRow.HourlySchedule = "", "", "@" + myFlexVolRow.HourlySchedule)
            Else
                ' For a zero-sized volume, Nothing is passed on to print_to_file; what that
                ' produces in the file is decided there.
                mySnapschedtr = Nothing
            End If
            print_to_file(cmdsFileName, mySnapschedtr)

        Next

    End Sub

    ''' <summary>
    ''' Writes 'sis on /vol/name' for every volume whose SIS flag is true. Unlike the other volume
    ''' passes, this one does not check Size, so zero-sized volumes are included.
    ''' </summary>
    Private Sub Output_SIS(ByVal FilerDS As FilerDataSet, helper As DBHelper)   'Turn on/off Volume SIS

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim SISStr As String = ""

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            ' The SIS column is tested with IsNull before it is read. A null flag and a false flag
            ' both pass Nothing to print_to_file.
            If Not myFlexvolRow.IsNull("SIS") Then
                If myFlexVolRow.SIS Then
                    SISStr = "sis on " + "/vol/" + myFlexVolRow.Name
                Else
                    SISStr = Nothing
                End If
            Else
                SISStr = Nothing
            End If

            print_to_file(cmdsFileName, SISStr)
        Next
    End Sub

    ''' <summary>
    ''' Writes the SIS schedule for the same volumes that Output_SIS turns on, under the same null
    ''' and false rules and likewise without a Size check. Each 'sis on' line therefore has a
    ''' matching 'sis config' line in the later block.
    ''' </summary>
    Private Sub Output_SIS_Schedule(ByVal FilerDS As FilerDataSet, helper As DBHelper)  'Set Volume SIS schedule

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim SISSchedStr As String = ""

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If Not myFlexvolRow.IsNull("SIS") Then
                If myFlexVolRow.SIS Then
                    ' The schedule text is placed after -s exactly as stored, and the volume is
                    ' addressed by its /vol/ path, as in Output_SIS.
                    SISSchedStr = "sis config -s " + myFlexVolRow.SIS_Schedule + " /vol/" + myFlexVolRow.Name
                Else
                    SISSchedStr = Nothing
                End If
            Else
                SISSchedStr = Nothing
            End If

            print_to_file(cmdsFileName, SISSchedStr)
        Next
    End Sub

    ''' <summary>
    ''' Writes the qtree security style for each nonzero-sized volume's /vol/ path. An empty
    ''' SecurityStyle, like a zero Size, passes Nothing to print_to_file.
    ''' </summary>
    Private Sub Output_VolumeSecurityStyle(ByVal FilerDS As FilerDataSet, helper As DBHelper)    'Set Filer Security style

        Dim FilerName As String
        Dim cmdsFileName As String
        Dim mySecstyletr As String

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray

            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myFlexvolRow.Size <> 0 Then
                If myFlexVolRow.SecurityStyle <> "" Then
                    mySecstyletr = "qtree security " + "/vol/" + myFlexVolRow.Name + " " + myFlexVolRow.SecurityStyle
                Else
                    mySecstyletr = Nothing
                End If
            Else
                mySecstyletr = Nothing
            End If
            print_to_file(cmdsFileName, mySecstyletr)

        Next

    End Sub

    ''' <summary>
    ''' Writes each vol options line that a volume's flags call for, one line per option. Each
    ''' option is tested on its own, so a volume can get any number of lines, including none.
    ''' </summary>
    Private Sub Output_VolumeOptions(ByVal FilerDS As FilerDataSet, helper As DBHelper)  'Set filer option
        Dim FilerName As String
        Dim cmdsFileName As String
        Dim CreateUcodeEnabled As Boolean  'Flag which indicates wether create_ucode parameter should be turned on.
        'If one LUN is resident on a volume then create_ucode is enabled.
        Dim StrOpt As String
        Dim lunFlexvolRow As FilerDataSet.FlexVolRow   'Row in the dataset's own table, used for the LUN lookup
        Dim rowIndex As Integer = 0

        Dim flexvolDV As DataView = New DataView(FilerDS.FlexVol)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            flexvolDV.Sort = "Name"
        End If

        Dim myFlexvolRow As FilerDataSet.FlexVolRow
        Dim drowView As DataRow
        Dim FlexVolDatatable As FilerDataSet.FlexVolDataTable

        For Each drowView In flexvolDV.ToTable.Rows
            ' Capture the row at the current index.
            FlexVolDatatable = New FilerDataSet.FlexVolDataTable
            myFlexvolRow = CType(FlexVolDatatable.NewRow, FilerDataSet.FlexVolRow)
            myFlexvolRow.ItemArray = drowView.ItemArray

            ' CreateUcodeEnabled is reset for every volume so that one volume's result cannot
            ' carry over to the next.
            CreateUcodeEnabled = False
            lunFlexvolRow = CType(flexvolDV(rowIndex).Row, FilerDataSet.FlexVolRow)
            rowIndex += 1
            FilerName = helper.GetHostnamebyFilerID(myFlexvolRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"
            ' try_first is written only when both SnapshotAutoDelete and VolumeAutoGrow are on.
            If myFlexvolRow.Size <> 0 AndAlso myFlexVolRow.SnapshotAutoDelete = True AndAlso myFlexVolRow.VolumeAutoGrow = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "try_first " + myFlexVolRow.TryFirst
                print_to_file(cmdsFileName, StrOpt)
            End If


            ' fractional_reserve is written when Guarantee is null or 'volume'. A 'none' guarantee
            ' or any other value leaves it out.
            If myFlexvolRow.Size <> 0 And (myFlexVolRow.IsGuaranteeNull OrElse myFlexVolRow.Guarantee = "volume") Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "fractional_reserve " + CStr(myFlexVolRow.FractionalReserve)
                print_to_file(cmdsFileName, StrOpt)
            End If

            ' For no_atime_update, convert_ucode, nosnap, nosnapdir and nvfail, a null flag counts
            ' as off, and only 'on' lines are ever written.
            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsNoATimeUpdateNull AndAlso myFlexvolRow.NoATimeUpdate = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "no_atime_update on"
                print_to_file(cmdsFileName, StrOpt)
            End If

            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsConvertUcodeNull AndAlso myFlexvolRow.ConvertUcode = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "convert_ucode on"
                print_to_file(cmdsFileName, StrOpt)
            End If

            ' create_ucode is turned on either by the CreateUcode flag or by the volume having any
            ' LUN rows. The LUN test also runs when Size is zero or CreateUcode is null, so a
            ' zero-sized volume with LUNs still gets the create_ucode line.
            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsCreateUcodeNull Then
                If myFlexVolRow.CreateUcode = True Then  'Check for create_ucode flag
                    CreateUcodeEnabled = True
                ElseIf lunFlexvolRow.GetLUNRows.Length > 0 Then  'Check for LUN resident on the volume
                    CreateUcodeEnabled = True
                End If
            ElseIf lunFlexvolRow.GetLUNRows.Length > 0 Then  'Check for LUN resident on the volume
                CreateUcodeEnabled = True
            End If
            If CreateUcodeEnabled = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "create_ucode on"
                print_to_file(cmdsFileName, StrOpt)
            End If

            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsNoSnapNull AndAlso myFlexvolRow.NoSnap = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "nosnap on"
                print_to_file(cmdsFileName, StrOpt)
            End If

            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsNoSnapDirNull AndAlso myFlexvolRow.NoSnapDir = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "nosnapdir on"
                print_to_file(cmdsFileName, StrOpt)
            End If

            If myFlexvolRow.Size <> 0 AndAlso Not myFlexVolRow.IsNVFailNull AndAlso myFlexvolRow.NVFail = True Then
                StrOpt = "vol options " + myFlexVolRow.Name + " " + "nvfail on"
                print_to_file(cmdsFileName, StrOpt)
            End If
        Next


    End Sub

#End Region

End Module
