Imports CalreRix
Imports System.Data

''' <summary>
''' Writes virtual storage server (vFiler) commands to each appliance's _cmds.txt file, using the
''' MultiStore, FlexVol and CIFSShare tables. Output_Multistore takes the caller's DBHelper and runs
''' the create, CIFS share, add-path, protocol allow/disallow and DR configure steps in that order
''' inside one Try, so an exception stops the remaining steps. For rows flagged DRvFiler, no create,
''' add or protocol command is built, and only the DR step builds a line for them. The vFiler named
''' vfiler0 is skipped throughout. Each step walks the MultiStore table in table order, while CIFS
''' shares follow an optionally name-sorted view.
''' </summary>
Module CLI_Multistore

    ''' ***** Main Multistore CLI Module *****
    ''' ***** Do NOT Modify *****
    Public Sub Output_Multistore(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Try
            vFiler_Create(FilerDS, helper)
            ' Share lines come after create and before add-path. The reminder line written in
            ' CIFS_Shares_VFiler marks that they depend on the vFiler existing.
            CIFS_Shares_VFiler(FilerDS, helper)
            vFiler_Add_Paths(FilerDS, helper)
            vFiler_Allow(FilerDS, helper)
            vFiler_DR(FilerDS, helper)
        Catch ex As Exception
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try
    End Sub

    ''' ***** CLI Multistore Create *****
    Private Sub vFiler_Create(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each vFiler As FilerDataSet.MultiStoreRow In FilerDS.MultiStore
            filerhostname = helper.GetHostnamebyFilerID(vFiler.FilerID)
            result = filerhostname & "_cmds.txt"
            ' A null DRvFiler counts as a regular vFiler. The IP space is looked up first, and
            ' when it is missing no create line is built. Name vf1, IP space ips1 and root volume
            ' vf1_root give "vfiler create vf1 -n -s ips1 -i <IPAddress> /vol/vf1_root".
            If vFiler.IsDRvFilerNull OrElse vFiler.DRvFiler = False Then
                If vFiler.Name = "vfiler0" Then
                ElseIf FilerDS.IPSpace.FindByIPSpaceID(vFiler.IPSpaceID) IsNot Nothing Then
                    cmd = "vfiler create " & vFiler.Name & " -n -s " & FilerDS.IPSpace.FindByIPSpaceID(vFiler.IPSpaceID).Name & " -i " & vFiler.IPAddress & " /vol/" & FilerDS.FlexVol.FindByFlexVolID(vFiler.RootStorageUnitID).Name
                    print_to_file(result, cmd)
                End If
            End If
        Next
    End Sub

    ''' ***** CLI vFiler Add Path *****
    Private Sub vFiler_Add_Paths(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each vFiler As FilerDataSet.MultiStoreRow In FilerDS.MultiStore
            If vFiler.Name = "vfiler0" Then
            Else
                If vFiler.IsDRvFilerNull OrElse vFiler.DRvFiler = False Then
                    filerhostname = helper.GetHostnamebyFilerID(vFiler.FilerID)
                    result = filerhostname & "_cmds.txt"
                    cmd = "vfiler add " & vFiler.Name & " "
                    ' Every volume whose vFilerID matches is added, except the root volume that
                    ' the create line already named. Volumes vf1_root and data1 give "vfiler add
                    ' vf1 /vol/data1 ".
                    For Each FlexVolRow As FilerDataSet.FlexVolRow In FilerDS.FlexVol.Select("vFilerID = " & vFiler.vFilerID)
                        If Not vFiler.RootStorageUnitID = FlexVolRow.FlexVolID Then
                            cmd = cmd & "/vol/" & FlexVolRow.Name & " "
                        End If
                    Next
                    print_to_file(result, cmd)
                End If
            End If
        Next
    End Sub

    ''' ***** CLI vFiler Allow/Disallow Protocol  *****
    Private Sub vFiler_Allow(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each vFiler As FilerDataSet.MultiStoreRow In FilerDS.MultiStore
            filerhostname = helper.GetHostnamebyFilerID(vFiler.FilerID)
            result = filerhostname & "_cmds.txt"
            ' Allow protocols
            If vFiler.IsDRvFilerNull OrElse vFiler.DRvFiler = False Then
                If Not vFiler.Name = "vfiler0" Then
                    cmd = "vfiler allow " & vFiler.Name & " "
                    ' Each of the six protocol flags goes into exactly one of the two lines: true
                    ' flags into allow, false flags into disallow. With only protoCIFS and
                    ' protoNFS true, the lines are "vfiler allow vf1 proto=cifs proto=nfs " and
                    ' "vfiler disallow vf1 proto=ftp proto=http proto=iscsi proto=rsh ".
                    If vFiler.protoCIFS = True Then
                        cmd = cmd & "proto=cifs "
                    End If
                    If vFiler.protoFTP = True Then
                        cmd = cmd & "proto=ftp "
                    End If
                    If vFiler.protoHTTP = True Then
                        cmd = cmd & "proto=http "
                    End If
                    If vFiler.protoiSCSI = True Then
                        cmd = cmd & "proto=iscsi "
                    End If
                    If vFiler.protoNFS = True Then
                        cmd = cmd & "proto=nfs "
                    End If
                    If vFiler.protoRSH = True Then
                        cmd = cmd & "proto=rsh "
                    End If
                    print_to_file(result, cmd)
                End If
                ' Disallow protocols
                If Not vFiler.Name = "vfiler0" Then
                    cmd = "vfiler disallow " & vFiler.Name & " "
                    If vFiler.protoCIFS = False Then
                        cmd = cmd & "proto=cifs "
                    End If
                    If vFiler.protoFTP = False Then
                        cmd = cmd & "proto=ftp "
                    End If
                    If vFiler.protoHTTP = False Then
                        cmd = cmd & "proto=http "
                    End If
                    If vFiler.protoiSCSI = False Then
                        cmd = cmd & "proto=iscsi "
                    End If
                    If vFiler.protoNFS = False Then
                        cmd = cmd & "proto=nfs "
                    End If
                    If vFiler.protoRSH = False Then
                        cmd = cmd & "proto=rsh "
                    End If
                    ' When all six flags are enabled the disallow line would list no protocol, so
                    ' cmd is emptied instead.
                    If vFiler.protoCIFS AndAlso vFiler.protoFTP AndAlso vFiler.protoHTTP AndAlso vFiler.protoiSCSI AndAlso vFiler.protoNFS AndAlso vFiler.protoRSH Then
                        cmd = ""
                    End If
                    print_to_file(result, cmd)
                End If
            End If
        Next
    End Sub

    ''' ***** CLI vFiler DR Configure ***** 
    Private Sub vFiler_DR(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each vFiler As FilerDataSet.MultiStoreRow In FilerDS.MultiStore

            Dim sourceFiler As Object

            filerhostname = helper.GetHostnamebyFilerID(vFiler.FilerID)
            result = filerhostname & "_cmds.txt"

            ' Only DR-flagged rows build a line. SourceVFilerID points to the source vFiler row,
            ' and the command joins that row's name, "@" and this row's appliance hostname, for
            ' example "vfiler dr configure vf1@filerB".
            If Not vFiler.IsDRvFilerNull AndAlso vFiler.DRvFiler Then
                If vFiler.Name <> "vfiler0" Then
                    sourceFiler = FilerDS.MultiStore.FindByvFilerID(vFiler.SourceVFilerID).Name
                    cmd = "vfiler dr configure " & sourceFiler & "@" & filerhostname
                    print_to_file(result, cmd)
                End If
            End If
        Next
    End Sub

    ''' ***** CIFS Shares in vFiler CLI *****
    Private Sub CIFS_Shares_VFiler(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""
        ' hostNameList records which appliances already got the ordering reminder, so the reminder
        ' is written once per appliance file, before that appliance's first share line.
        Dim hostNameList As New ArrayList

        Dim CIFSShareView As New DataView(FilerDS.CIFSShare)

        If SDS_Globals.ASPEN_Settings("OptionSortCLIOutput") Then
            CIFSShareView.Sort = "Name"
        End If

        Dim filerRow As FilerDataSet.FilerRow
        Dim flexVolRow As FilerDataSet.FlexVolRow
        Dim CIFSShareRow As FilerDataSet.CIFSShareRow
        Dim DRow As DataRow
        Dim CIFSShareTbl As FilerDataSet.CIFSShareDataTable

        For Each DRow In CIFSShareView.ToTable.Rows
            CIFSShareTbl = New FilerDataSet.CIFSShareDataTable
            CIFSShareRow = CIFSShareTbl.NewRow
            CIFSShareRow.ItemArray = DRow.ItemArray

            ' The hostname is read straight from the Filer row here, not through the helper.
            filerRow = FilerDS.Filer.FindByFilerID(CIFSShareRow.FilerID)
            cmd = ""
            filerhostname = filerRow.Hostname
            result = filerhostname & "_cmds.txt"

            If Not hostNameList.Contains(filerhostname) Then
                print_to_file(result, "#Please make sure the cifs share commands are running after vfiler is created")
                hostNameList.Add(filerhostname)
            End If

            flexVolRow = FilerDS.FlexVol.Select("FlexVolID = " & CIFSShareRow.VolumeID)(0)

            ' Only shares on volumes owned by a vFiler other than vfiler0 produce output. The line
            ' is prefixed with "vfiler run <name>" so the share is added inside that vFiler.
            If flexVolRow.IsvFilerIDNull = False Then
                Dim multistore As FilerDataSet.MultiStoreRow = FilerDS.MultiStore.FindByvFilerID(flexVolRow.vFilerID)
                If multistore IsNot Nothing AndAlso Not multistore.Name = "vfiler0" Then
                    cmd = "vfiler run " & multistore.Name & " "
                    ' placed in quotes if its has spaces
                    If CIFSShareRow.expFullPath.Contains(" ") Then
                        cmd = cmd & "cifs shares -add " & CIFSShareRow.Name & " " & """" & CIFSShareRow.expFullPath & """"
                    Else
                        cmd = cmd & "cifs shares -add " & CIFSShareRow.Name & " " & CIFSShareRow.expFullPath
                    End If
                    If Not ASPEN_Util.isValidONTAPVersion(filerRow.ONTAPVersion, "7.3.1.1", False) Then
                        cmd = cmd & " -f"
                    End If
                    If Not CIFSShareRow.IsAccessBasedEnumerationNull AndAlso CIFSShareRow.AccessBasedEnumeration Then
                        cmd = cmd & " -accessbasedenum"
                    End If
                    print_to_file(result, cmd)

                    ' After the add line, a delete line for Everyone "Full Control" follows unless
                    ' helper.FindEveryoneFullControlACL reports such an entry for this share's
                    ' CIFSShareID.
                    If Not helper.FindEveryoneFullControlACL(CIFSShareRow.CIFSShareID) Then
                        cmd = "cifs access -delete " & CIFSShareRow.Name & " Everyone ""Full Control"""
                        print_to_file(result, cmd)
                    End If
                End If
            End If
        Next
    End Sub

End Module
