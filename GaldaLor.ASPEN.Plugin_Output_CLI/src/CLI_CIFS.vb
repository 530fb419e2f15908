Imports CalreRix.SDS_Globals

Module CLI_CIFS

    ''' <summary>
    ''' Writes the storage-controller share commands to each filer's "&lt;hostname&gt;_cmds.txt" in
    ''' a fixed order. Shares are created first, then the default HOME share is deleted if the
    ''' setting asks for it, then share ACL entries are added, then shares and rights for LUNs with
    ''' an SDW preset. The access lines need their shares to exist, so this order must be kept.
    ''' </summary>
    Sub Output_CIFS(ByVal FilerDS As CalreRix.FilerDataSet)


        ' An exception in any step skips the remaining steps and shows only a message box.
        Try

            Dim helper As New CalreRix.DBHelper(FilerDS)

            'Shares
            CIFS_Shares(FilerDS, helper)

            'Delete Default Home Share
            CIFS_DeleteDefaultHomeShare(FilerDS, helper)

            'Access
            CIFS_Access(FilerDS, helper)

            'SnapDrive (5.4RC1 Compatible Design)
            CIFS_SnapDrive_Shares(FilerDS, helper)

        Catch ex As Exception

            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")

        End Try

    End Sub


    ''' <summary>
    ''' Writes one "cifs shares -add &lt;name&gt; &lt;path&gt;" line for each CIFSShare row. It then
    ''' deletes the default Everyone / Full Control entry unless the design itself holds that entry
    ''' for the share.
    ''' </summary>
    Private Sub CIFS_Shares(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim hostname As String = ""
        Dim filerdr As CalreRix.FilerDataSet.FilerRow
        Dim tempstr As String = ""
        Dim FileName As String = ""

        'Sort if user want to sort the CLI output
        Dim dvtemp As New DataView(FilerDS.CIFSShare)

        ' When OptionSortCLIOutput is on, the lines come out sorted by share name; otherwise table
        ' order is kept.
        If ASPEN_Settings("OptionSortCLIOutput") Then dvtemp.Sort = "Name"

        Dim cifsShareDR As CalreRix.FilerDataSet.CIFSShareRow
        Dim flexVolDR As CalreRix.FilerDataSet.FlexVolRow

        For Each drtemp As DataRow In dvtemp.ToTable.Rows

            ' ToTable yields untyped rows, so each row is copied into a new typed row of a
            ' throwaway table to read it through typed properties. The copy is never added to
            ' FilerDS.
            Dim todt As New CalreRix.FilerDataSet.CIFSShareDataTable
            cifsShareDR = todt.NewCIFSShareRow

            cifsShareDR.ItemArray() = drtemp.ItemArray
            filerdr = FilerDS.Filer.FindByFilerID(cifsShareDR.FilerID)

            tempstr = ""

            hostname = filerdr.Hostname
            FileName = hostname & "_cmds.txt"

            ' Takes the first FlexVol row with the share's VolumeID; if there is none, indexing
            ' with (0) throws and Output_CIFS ends the run.
            flexVolDR = FilerDS.FlexVol.Select("FlexVolID = " & cifsShareDR.VolumeID)(0)

            ' Shares on volumes owned by a MultiStore row other than "vfiler0" are skipped. A
            ' volume with no vFilerID, or with an ID not found in MultiStore, still gets its
            ' share.
            If Not flexVolDR.IsvFilerIDNull Then
                Dim multiStoreDR As CalreRix.FilerDataSet.MultiStoreRow
                multiStoreDR = FilerDS.MultiStore.FindByvFilerID(flexVolDR.vFilerID)
                If Not multiStoreDR Is Nothing AndAlso multiStoreDR.Name <> "vfiler0" Then
                    Continue For
                End If
            End If

            'Shares
            If cifsShareDR.expFullPath.Contains(" ") Then
                ' A path containing a space is quoted so that it is read as one argument, for
                ' example "/vol/v1/my data".
                tempstr = tempstr & "cifs shares -add " & cifsShareDR.Name & " " & Chr(34) & cifsShareDR.expFullPath & Chr(34)
            Else
                tempstr = tempstr & "cifs shares -add " & cifsShareDR.Name & " " & cifsShareDR.expFullPath
            End If

            ' " -f" is appended only when isValidONTAPVersion returns False for the filer's
            ' ONTAPVersion checked against the literal shown.
            If Not CalreRix.ASPEN_Util.isValidONTAPVersion(filerdr.ONTAPVersion, "7.3.1.1", True) Then
                tempstr = tempstr & " -f"
            End If

            'Turn on access based enumeration if it's set
            If Not cifsShareDR.IsAccessBasedEnumerationNull AndAlso cifsShareDR.AccessBasedEnumeration = True Then
                ' A null AccessBasedEnumeration counts as off.
                tempstr = tempstr & " -accessbasedenum"
            End If

            print_to_file(FileName, tempstr)

            'Delete "everyone full control" access after the share is created
            If Not helper.FindEveryoneFullControlACL(cifsShareDR.CIFSShareID) Then
                ' When FindEveryoneFullControlACL returns True, the design keeps Everyone / Full
                ' Control, so the default entry is left in place; CIFS_Access never writes that
                ' pair itself.
                tempstr = "cifs access -delete " & cifsShareDR.Name & " Everyone " & Chr(34) & "Full Control" & Chr(34)
                print_to_file(FileName, tempstr)
            End If
        Next

    End Sub

    ''' <summary>
    ''' When DeleteCIFSDefaultHomeShare is on, writes "cifs shares -delete HOME" once into every
    ''' filer's file, whatever shares the design holds.
    ''' </summary>
    Private Sub CIFS_DeleteDefaultHomeShare(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)
        If ASPEN_Settings("DeleteCIFSDefaultHomeShare") Then
            Dim tempstr As String = ""
            Dim previoustring As String = ""

            Dim hostname As String = ""
            Dim vfilerdr As CalreRix.FilerDataSet.vFilerRow

            Dim FileName As String = ""

            For Each filerdr In FilerDS.Filer

                hostname = filerdr.Hostname
                FileName = hostname & "_cmds.txt"

                tempstr = "cifs shares -delete HOME"

                print_to_file(FileName, tempstr)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes one "cifs access &lt;share&gt; &lt;user or group&gt; &lt;right&gt;" line for each ACL
    ''' row, into the file of the filer that owns the share. Group Domain Users with right Read
    ''' gives cifs access S1 "Domain Users" Read.
    ''' </summary>
    Private Sub CIFS_Access(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim tempstr As String = ""
        Dim previoustring As String = ""

        Dim hostname As String = ""
        Dim previous_hostname As String = ""
        Dim FileName As String = ""

        Dim temp_strACLUserGroup As String = ""
        Dim temp_strACLRight As String = ""

        'Access
        'ACL
        Dim dvtemp As New DataView(FilerDS.ACL)

        ' Sorting by expCIFSShare keeps all entries of one share together.
        If ASPEN_Settings("OptionSortCLIOutput") Then dvtemp.Sort = "expCIFSShare"

        Dim cifsShareDR As CalreRix.FilerDataSet.CIFSShareRow
        Dim aclDR As CalreRix.FilerDataSet.ACLRow


        For Each drtemp As DataRow In dvtemp.ToTable.Rows
            ' Same typed-row copy as in CIFS_Shares.
            Dim todt As New CalreRix.FilerDataSet.ACLDataTable
            aclDR = todt.NewACLRow

            aclDR.ItemArray() = drtemp.ItemArray

            cifsShareDR = FilerDS.CIFSShare.FindByCIFSShareID(aclDR.CIFSShareID)

            hostname = helper.GetHostnamebyFilerID(cifsShareDR.FilerID)

            FileName = hostname & "_cmds.txt"

            temp_strACLUserGroup = aclDR.ACLUserGroup
            temp_strACLRight = aclDR.ACLRight


            ' This pair is handled through CIFS_Shares, which then leaves the default entry
            ' undeleted, so no access line is written for it.
            If aclDR.ACLUserGroup = "Everyone" AndAlso aclDR.ACLRight = "Full Control" Then
                Continue For
            Else
                If aclDR.ACLUserGroup.Contains(" ") Then temp_strACLUserGroup = Chr(34) & aclDR.ACLUserGroup & Chr(34)
                If aclDR.ACLRight.Contains(" ") Then temp_strACLRight = Chr(34) & aclDR.ACLRight & Chr(34)
                tempstr = "cifs access " & cifsShareDR.Name & " " & temp_strACLUserGroup & " " & temp_strACLRight
                print_to_file(FileName, tempstr)
            End If
        Next


    End Sub

    ''' <summary>
    ''' For mapped LUNs whose PresetValue is SDW or SDW_Cluster, creates a "$" share of the LUN's
    ''' volume and grants Full Control to the service account the helper returns for the host or
    ''' cluster group. ShareNameList records shares whose Everyone entry was already deleted.
    ''' serviceaccountArray records share/account pairs already granted, so repeated LUNs add no
    ''' repeated lines.
    ''' </summary>
    Private Sub CIFS_SnapDrive_Shares(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)
        Dim tempstr As String = ""
        Dim hostname As String = ""
        Dim filer As String = ""
        Dim FileName As String = ""


        'Create CIFS share and assign full control to snapdrive user account
        'If the LUN is mapped to a host that has SnapDrive already running, assign full controler to SD service account
        Dim ShareNameList As New List(Of String)
        'pre-define Nothing value
        Dim serviceaccount As String = Nothing

        Dim sharename As String
        Dim FullControl_Key As String

        Dim serviceaccountArray As New List(Of String)
        Dim fullcontroltemp As String

        serviceaccountArray.Clear()
        ShareNameList.Clear()

        Dim lunrow As CalreRix.FilerDataSet.LUNRow
        For Each lunrow In FilerDS.LUN.Select("PresetValue = 'SDW' OR PresetValue = 'SDW_Cluster'")

            hostname = lunrow.FilerRow.Hostname
            FileName = hostname & "_cmds.txt"
            ' Reset for each LUN so that values from the previous LUN never reach this one's
            ' lines.
            filer = Nothing
            sharename = Nothing
            fullcontroltemp = Nothing
            serviceaccount = Nothing

            Dim mappedhost_sdw4 As Boolean = False
            ' Only a standalone SDW LUN has its host's version looked up. When the helper returns
            ' the literal shown, mappedhost_sdw4 is set and the LUN gets no lines.
            If lunrow.PresetValue = "SDW" AndAlso lunrow.MappedTo <> "" Then
                Dim mappedhost_sdwversion As String = helper.GetSnapDriveVersionByHost(lunrow.MappedTo)
                If mappedhost_sdwversion = "SnapDrive for Windows 6" Then mappedhost_sdw4 = True
            End If
            If Not lunrow.IsMappedToNull AndAlso lunrow.MappedTo <> "" AndAlso Not mappedhost_sdw4 Then

                ' Volume vol1 on filer f1 gives share vol1$ at /vol/vol1 and list key f1_vol1$.
                ' The hostname prefix keeps equal volume names on different filers apart.
                filer = helper.GetVolumeNamebyID(lunrow.VolumeID) & "$"

                'Use Filer as prefix to make this key unique since on Filer1 and Filer2 might have the same volume name.
                sharename = hostname & "_" & filer

                ' A share already in ShareNameList is not added again, so several LUNs on one
                ' volume give one add line.
                If Not ShareNameList.Contains(sharename) Then

                    tempstr = "cifs shares -add " & filer & " /vol/" & helper.GetVolumeNamebyID(lunrow.VolumeID)

                    If Not CalreRix.ASPEN_Util.isValidONTAPVersion(lunrow.FilerRow.ONTAPVersion, "7.3.1.1", True) Then
                        tempstr = tempstr & " -f"
                    End If

                    print_to_file(FileName, tempstr)
                End If

                'Get service account
                If lunrow.PresetValue = "SDW" Then
                    'Standalone
                    serviceaccount = helper.GetSnapDriveServiceAccountByHost(lunrow.MappedTo)
                ElseIf lunrow.PresetValue = "SDW_Cluster" Then
                    'Cluster
                    serviceaccount = helper.GetSnapDriveServiceAccountByClusterGroup(lunrow.MappedTo)
                End If

                'If snapdrive user account is provided, assign FullControl access to user account
                If serviceaccount IsNot Nothing Then


                    ' The key pairs the share with the account, for example f1_vol1$_svc, so an
                    ' account is granted access once per share on each filer even when many LUNs map to it.
                    FullControl_Key = sharename & "_" & serviceaccount

                    'If ACE is already added, don't add another one
                    If Not ShareNameList.Contains(sharename) Then
                        'Delete "everyone full control" access after the share is created
                        tempstr = "cifs access -delete " & filer & " Everyone " & Chr(34) & "Full Control" & Chr(34)
                        print_to_file(FileName, tempstr)
                        ' The key is recorded only here, after the Everyone delete, which also
                        ' suppresses later add lines for this share.
                        ShareNameList.Add(sharename)
                    End If

                    If Not serviceaccountArray.Contains(FullControl_Key) Then

                        ' An account name containing a space is quoted so that it is passed as one
                        ' argument.
                        If serviceaccount.Contains(" ") Then
                            fullcontroltemp = Chr(34) & serviceaccount & Chr(34)
                        Else
                            fullcontroltemp = serviceaccount
                        End If

                        'Assign Full Control to SD service account
                        tempstr = "cifs access " & filer & " " & fullcontroltemp & " " & Chr(34) & "Full Control" & Chr(34)
                        print_to_file(FileName, tempstr)

                        'Don't do it again if it's already have permission required
                        serviceaccountArray.Add(FullControl_Key)

                    End If
                End If

            End If

        Next


    End Sub


End Module
