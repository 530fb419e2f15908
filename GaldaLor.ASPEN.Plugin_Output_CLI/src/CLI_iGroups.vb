Imports GaldaLor.ASPEN.CalreRix
Imports GaldaLor.ASPEN.CalreRix.ASPEN_Util
Imports System.Data

''' <summary>
''' Writes the host access group section of each controller's script from the iGroup and
''' iGroupMember tables. Output_iGroups runs three passes in order: it creates the groups not yet
''' present, turns on ALUA for FCP groups, then adds every member address. This order puts a group's
''' create line ahead of its settings and members. Each pass resolves the controller host name
''' through the shared DBHelper and appends to that host's _cmds.txt file.
''' </summary>
Module CLI_iGroups

#Region "iGroup Manipulation"
    Sub Output_iGroups(ByVal FilerDS As FilerDataSet)   'iGroup manipulation commands

        Try
            Dim helper As New DBHelper(FilerDS)

            iGroup_Create(FilerDS, helper)
            iGroup_setALUA(FilerDS, helper)
            iGroup_Add(FilerDS, helper)

        Catch ex As Exception
            ' Any exception, such as a member whose group or HBA row is not found, stops the
            ' remaining passes and shows only a generic message.
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try
    End Sub

    ''' <summary>
    ''' Writes one igroup create line for each group whose Existing flag is false. Existing groups
    ''' are skipped here but still get ALUA and member lines from the later passes.
    ''' </summary>
    Private Sub iGroup_Create(ByVal FilerDS As FilerDataSet, helper As DBHelper)    'Create the iGroup

        Dim FilerName As String
        Dim cmdsFileName As String = ""
        Dim iGrouptr As String = ""

        Dim iGroupDV As DataView = New DataView(FilerDS.iGroup)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            iGroupDV.Sort = "Name"
        End If
        Dim myiGroupRow As FilerDataSet.iGroupRow
        Dim drowView As DataRow
        Dim iGroupDatatable As FilerDataSet.iGroupDataTable

        For Each drowView In iGroupDV.ToTable.Rows
            ' Capture the row at the current index.
            iGroupDatatable = New FilerDataSet.iGroupDataTable
            myiGroupRow = CType(iGroupDatatable.NewRow, FilerDataSet.iGroupRow)
            myiGroupRow.ItemArray = drowView.ItemArray

            FilerName = helper.GetHostnamebyFilerID(myiGroupRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myiGroupRow.Existing = False Then
                ' Type 'fcp' selects -f and any other type selects -i. Example: an fcp group ig1
                ' with OSType windows gives 'igroup create -f -t windows ig1'.
                iGrouptr = "igroup create " & IIf(myiGroupRow.Type = "fcp", "-f ", "-i ") & "-t " & myiGroupRow.OSType & " " & myiGroupRow.Name
                print_to_file(cmdsFileName, iGrouptr)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes one igroup add line per member row. It looks up the group in iGroup for its name and
    ''' controller, and the HBA for its address. When sorting is on, rows are sorted by expIGroup,
    ''' so the members of one group are written together.
    ''' </summary>
    Private Sub iGroup_Add(ByVal FilerDS As FilerDataSet, helper As DBHelper) 'Populate iGroup members

        Dim FilerName As String
        Dim cmdsFileName As String = ""
        Dim iGrouptr As String = ""

        Dim iGroupDV As DataView = New DataView(FilerDS.iGroupMember)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            iGroupDV.Sort = "expIGroup"
        End If
        Dim myiGroupMemberRow As FilerDataSet.iGroupMemberRow
        Dim drowView As DataRow
        Dim iGroupMemberDatatable As FilerDataSet.iGroupMemberDataTable
        Dim myHBARow As FilerDataSet.HBARow
        Dim myiGroupRow As FilerDataSet.iGroupRow

        For Each drowView In iGroupDV.ToTable.Rows
            ' Capture the row at the current index.
            iGroupMemberDatatable = New FilerDataSet.iGroupMemberDataTable
            myiGroupMemberRow = CType(iGroupMemberDatatable.NewRow, FilerDataSet.iGroupMemberRow)
            myiGroupMemberRow.ItemArray = drowView.ItemArray
            ' The FindBy lookups return Nothing for a missing key. The dereference below then
            ' throws, which ends the pass through the handler in Output_iGroups.
            myiGroupRow = FilerDS.iGroup.FindByiGroupID(myiGroupMemberRow.iGroupID)
            myHBARow = FilerDS.HBA.FindByHBA_ID(myiGroupMemberRow.HBA_ID)

            FilerName = helper.GetHostnamebyFilerID(myiGroupRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            iGrouptr = "igroup add " + myiGroupRow.Name + " " + myHBARow.Address
            print_to_file(cmdsFileName, iGrouptr)
        Next

    End Sub

    ''' <summary>
    ''' Writes 'igroup set name alua yes' only for groups of type 'fcp' with ALUA true, whether or
    ''' not the group already exists.
    ''' </summary>
    Private Sub iGroup_setALUA(ByVal FilerDS As FilerDataSet, helper As DBHelper)    'Set iGroup ALUA mode

        Dim FilerName As String
        Dim cmdsFileName As String = ""
        Dim iGrouptr As String = ""

        Dim iGroupDV As DataView = New DataView(FilerDS.iGroup)
        If CBool(SDS_Globals.ASPEN_Settings("OptionSortCLIOutput")) = True Then
            iGroupDV.Sort = "Name"
        End If

        Dim myiGroupRow As FilerDataSet.iGroupRow
        Dim drowView As DataRow
        Dim iGroupDatatable As FilerDataSet.iGroupDataTable

        For Each drowView In iGroupDV.ToTable.Rows
            ' Capture the row at the current index.
            iGroupDatatable = New FilerDataSet.iGroupDataTable
            myiGroupRow = CType(iGroupDatatable.NewRow, FilerDataSet.iGroupRow)
            myiGroupRow.ItemArray = drowView.ItemArray

            FilerName = helper.GetHostnamebyFilerID(myiGroupRow.FilerID)
            cmdsFileName = FilerName.ToString & "_cmds.txt"

            If myiGroupRow.ALUA = True AndAlso myiGroupRow.Type = "fcp" Then    'iGroup set alua if explicitly set
                iGrouptr = "igroup set " + myiGroupRow.Name + " alua yes"
                print_to_file(cmdsFileName, iGrouptr)
            End If
        Next
    End Sub
#End Region

End Module
