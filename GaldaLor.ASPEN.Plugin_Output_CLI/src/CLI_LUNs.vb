Imports System.Collections.Generic
Imports System.Data
Imports CalreRix

''' <summary>
''' Generates disk (LUN) commands from the LUN table. Lines that create and map LUNs on an appliance
''' go to a file named after that appliance's hostname plus _cmds.txt. Host-side disk creation lines
''' go to a file named after the mapped host or cluster plus _snapdrive.txt. Output_LUNs builds one
''' DBHelper and passes it to the three generators, which run in the order create, map, then
''' host-side creation. Each generator walks the same optionally sorted view of the LUN table and
''' copies every row into a detached typed row before reading it, while getUNCPath builds the LUN
''' path for the host-side lines.
''' </summary>
Module CLI_LUNs

    ''' ***** Main LUN CLI Module *****
    ''' ***** Do NOT Modify *****
    Public Sub Output_LUNs(ByVal FilerDS As FilerDataSet)
        Try

            Dim helper As New DBHelper(FilerDS)

            ' The three generators run in this order: create, map, host-side creation. An
            ' exception in any of them skips the rest and shows the generic message box instead,
            ' and the exception detail is discarded.
            LUN_Create(FilerDS, helper)
            LUN_Map(FilerDS, helper)
            LUN_SDCLI(FilerDS, helper)

        Catch ex As Exception
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try
    End Sub

    ''' ***** CLI LUN Create *****
    Private Sub LUN_Create(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)

        Dim cmd As String = ""
        Dim value As String = ""
        Dim filerhostname As String

        Dim FlexVolView As New DataView(FilerDS.LUN)

        ' The setting value is converted to Boolean. When it is off, rows come in table order.
        ' Sorting by expFlexVol then Name keeps each volume's LUNs together in the output.
        If SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") Then
            FlexVolView.Sort = "expFlexVol, Name"
        End If

        Dim FlexVolRow As FilerDataSet.LUNRow
        Dim DRow As DataRow
        Dim FlexVolTbl As FilerDataSet.LUNDataTable

        ' ToTable with no arguments copies the view in sorted order and keeps every column of the
        ' LUN table in the same order, which is what lets ItemArray be assigned into a fresh typed
        ' row. NewRow returns a detached row, so nothing is added to FilerDS.
        For Each DRow In FlexVolView.ToTable.Rows
            FlexVolTbl = New FilerDataSet.LUNDataTable
            FlexVolRow = FlexVolTbl.NewRow
            FlexVolRow.ItemArray = DRow.ItemArray


            filerhostname = helper.GetHostnamebyFilerID(FlexVolRow.FilerID)
            value = filerhostname & "_cmds.txt"

            ' Only LUNs that do not already exist and use the iGroup preset get a create line. A
            ' Reserved value of False adds -o noreserve, giving "lun create -s <Size><short unit>
            ' -t <Type> -o noreserve <expFullPath>".
            If FlexVolRow.ExistingObject = False Then
                If FlexVolRow.PresetValue = "iGroup" Then
                    cmd = "lun create -s " & FlexVolRow.Size & ASPEN_Util.ConvertToShortUnit(FlexVolRow.Unit) & " -t " & FlexVolRow.Type & " " & IIf(FlexVolRow.Reserved, "", "-o noreserve ") & FlexVolRow.expFullPath()
                    print_to_file(value, cmd)
                End If
            End If
        Next

    End Sub


    ''' ***** CLI LUN Map/UnMap *****
    Private Sub LUN_Map(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)

        Dim cmd As String = ""
        Dim result As String = ""
        Dim filerhostname As String
        Dim FlexVolView As New DataView(FilerDS.LUN)

        If SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") Then
            FlexVolView.Sort = "expFlexVol, Name"
        End If

        Dim FlexVolRow As FilerDataSet.LUNRow
        Dim DRow As DataRow
        Dim FlexVolTbl As FilerDataSet.LUNDataTable

        For Each DRow In FlexVolView.ToTable.Rows
            FlexVolTbl = New FilerDataSet.LUNDataTable
            FlexVolRow = FlexVolTbl.NewRow
            FlexVolRow.ItemArray = DRow.ItemArray
            Dim IGRow As FilerDataSet.IGroupMappedLUNRow
            filerhostname = helper.GetHostnamebyFilerID(FlexVolRow.FilerID)
            result = filerhostname & "_cmds.txt"
            If FlexVolRow.PresetValue = "iGroup" Then
                ' A LUN with neither a MappedTo name nor an iGroupID gets a comment line instead
                ' of a map command, so the skipped mapping shows in the script.
                If FlexVolRow.MappedTo = "" And FlexVolRow.IsiGroupIDNull Then
                    cmd = "# LUN mapping skipped for " & FlexVolRow.expFullPath & " since LUN is not mapped to an iGroup."
                    print_to_file(result, cmd)
                Else
                    cmd = "lun map " & FlexVolRow.expFullPath & " " & FlexVolRow.MappedTo & " "

                    If Not FlexVolRow.IsIDNull AndAlso FlexVolRow.ID >= 0 Then
                        cmd = cmd & FlexVolRow.ID
                    End If

                    ' Each IGroupMappedLUN row whose LUNId matches becomes its own map line, so a
                    ' LUN in two iGroups gets two lines. RefID is appended as the LUN number only
                    ' when it is present and not negative.
                    For Each IGRow In FilerDS.IGroupMappedLUN.Select("LUNId = " & FlexVolRow.LUNID)
                        cmd = "lun map " & FlexVolRow.expFullPath & " " & IGRow.MappedTo() & " "

                        If Not IGRow.IsRefIDNull AndAlso IGRow.RefID >= 0 Then
                            cmd = cmd & CType(IGRow.RefID, String)
                        End If
                        print_to_file(result, cmd)
                    Next
                End If
            End If
        Next
    End Sub

    ''' ***** CLI LUN Map to SDW_Cluster using SDCLI *****
    Private Sub LUN_SDCLI(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim cmd As String = ""
        Dim filername As String
        Dim filerhostname As String
        Dim volname As String
        Dim qtreeName As String
        Dim result As String = ""
        Dim sdVersion As String
        Dim FlexVolView As New DataView(FilerDS.LUN)
        Dim resourceList As New List(Of String)
        Dim evpPath As String

        If SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") Then
            FlexVolView.Sort = "expFlexVol, Name"
        End If

        Dim FlexVolRow As FilerDataSet.LUNRow
        Dim DRow As DataRow
        Dim FlexVolTbl As FilerDataSet.LUNDataTable

        For Each DRow In FlexVolView.ToTable.Rows
            FlexVolTbl = New FilerDataSet.LUNDataTable
            FlexVolRow = FlexVolTbl.NewRow
            FlexVolRow.ItemArray = DRow.ItemArray

            filerhostname = helper.GetHostnamebyFilerID(FlexVolRow.FilerID)
            result = filerhostname & "_cmds.txt"
            ' Rows with an empty MappedTo produce nothing here. Only the SDW and SDW_Cluster
            ' presets build host-side lines.
            If FlexVolRow.MappedTo = "" Then
            ElseIf FlexVolRow.PresetValue = "SDW" Or FlexVolRow.PresetValue = "SDW_Cluster" Then
                cmd = ""
                filername = helper.GetHostnamebyFilerID(FlexVolRow.FilerID)
                volname = FilerDS.FlexVol.FindByFlexVolID(FlexVolRow.VolumeID).Name
                ' A negative QtreeID means the LUN sits directly in the volume. qtreeName is then
                ' Nothing, so getUNCPath leaves out the qtree segment.
                If FlexVolRow.QtreeID >= 0 Then
                    qtreeName = FilerDS.Qtree.FindByQtreeID(FlexVolRow.QtreeID).Name
                Else
                    qtreeName = Nothing
                End If
                If FlexVolRow.PresetValue = "SDW" AndAlso Not FlexVolRow.MappedTo = "" Then
                    ' A single host takes its version from the helper and gets a dedicated disk.
                    sdVersion = helper.GetSnapDriveVersionByHost(FlexVolRow.MappedTo)
                    evpPath = getUNCPath(sdVersion, filername, volname, FlexVolRow.Name, qtreeName)

                    cmd = "sdcli disk create -p " & evpPath & " -d " & FlexVolRow.MountPoint & " -z " & FlexVolRow.expSizeMB
                    cmd = cmd & " -dtype dedicated  -I "

                    ' Only one host available to add from selected IGroup
                    Dim hostList() As FilerDataSet.HostRow = FilerDS.Host.Select("Hostname = '" & FlexVolRow.MappedTo.Replace("'", "''") & "'")
                    ' For each of the host's HBAs, the text "hostname address " is appended, so a
                    ' host with two HBAs is named twice.
                    If hostList.Length() = 1 Then
                        Dim host As FilerDataSet.HostRow = hostList(0)
                        For Each hba As FilerDataSet.HBARow In FilerDS.HBA.Select("HostID = " & host.HostID)
                            cmd = cmd & host.Hostname & " " & hba.Address & " "
                        Next
                    End If
                ElseIf FlexVolRow.PresetValue = "SDW_Cluster" AndAlso Not FlexVolRow.MappedTo = "" Then
                    ' Cluster members are the hosts whose ClusterGroup equals MappedTo, with
                    ' single quotes doubled to escape them in the filter. The first member's
                    ' version picks the path style and defaults to the version-5 string when null.
                    ' Every member's HBAs are listed for a shared disk.
                    Dim hostList() As FilerDataSet.HostRow = FilerDS.Host.Select("ClusterGroup = '" & FlexVolRow.MappedTo.Replace("'", "''") & "'")
                    If hostList.Length > 0 Then
                        If hostList(0).IsSnapDriveNull Then
                            sdVersion = "SnapDrive for Windows 5"
                        Else
                            sdVersion = hostList(0).SnapDrive
                        End If
                        evpPath = getUNCPath(sdVersion, filername, volname, FlexVolRow.Name, qtreeName)
                        cmd = "sdcli disk create -p " & evpPath & " -d " & FlexVolRow.MountPoint & " -z " & FlexVolRow.expSizeMB
                        cmd = cmd & " -dtype shared  -I "
                        For Each host As FilerDataSet.HostRow In hostList
                            For Each hba As FilerDataSet.HBARow In FilerDS.HBA.Select("HostID = " & host.HostID)
                                cmd = cmd & host.Hostname & " " & hba.Address & " "
                            Next
                        Next
                        ' resourceList lasts for the whole loop. The first LUN seen for a resource
                        ' group gets -n with the group name twice, and later LUNs in that group
                        ' get -e. Row order, and so the sort setting, decides which LUN carries
                        ' -n.
                        If Not resourceList.Contains(FlexVolRow.ResourceGroup) Then
                            cmd = cmd & " -n """ & FlexVolRow.ResourceGroup & """ """ & FlexVolRow.ResourceGroup & """"
                            resourceList.Add(FlexVolRow.ResourceGroup)
                        Else
                            cmd = cmd & " -e """ & FlexVolRow.ResourceGroup & """"
                        End If
                    End If
                End If

                ' Change Result output to host's snapdrive file
                result = FlexVolRow.MappedTo.Replace("""", "") & "_snapdrive.txt"
                ' Double quotes are removed from MappedTo before it becomes a file name, so a
                ' MappedTo of "CL1" gives CL1_snapdrive.txt.
                If cmd <> "" Then
                    print_to_file(result, cmd)
                End If
            End If
        Next
    End Sub

    ''' ***** Basic get CLI path by versions of SDW Function *****
    Private Function getUNCPath(ByVal snapdriveVersion As String, ByVal filername As String, ByVal volname As String, ByVal lunname As String, Optional ByVal qtreeName As String = Nothing) As String
        Dim path As String = ""
        ' Only the exact version-5 string selects the share-style path, and any other value,
        ' including Nothing, selects the appliance style. For filer f1, volume v1, qtree q1 and
        ' LUN l1, the results are \\f1\v1$\q1\l1 and f1:/vol/v1/q1/l1, and without a qtree the q1
        ' segment is dropped.
        If snapdriveVersion = "SnapDrive for Windows 5" Then
            path = "\\" & filername & "\" & volname & "$\"
            If Not qtreeName Is Nothing Then
                path = path & qtreeName & "\"
            End If
        Else
            path = filername & ":/vol/" & volname & "/"
            If Not qtreeName Is Nothing Then
                path = path & qtreeName & "/"
            End If
        End If
        path = path & lunname

        Return path
    End Function

End Module
