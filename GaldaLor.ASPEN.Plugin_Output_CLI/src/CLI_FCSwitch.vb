''' <summary>
''' Generates Fibre Channel switch command scripts from the FilerDataSet. VSAN and alias commands go
''' to "&lt;switch name&gt;_switchconfig.txt" and zone commands go to "&lt;switch
''' name&gt;_zoning.txt". Output_FCSwitch builds one DBHelper and passes it, with the dataset, to
''' four writers in a fixed order: VSAN creation, VSAN port membership, aliases, then zoning. Each
''' writer resolves a switch ID to a name through the helper to pick the file, and asks
''' IsCiscoSwitch or IsBrocadeSwitch which command syntax to emit. Switches for which neither is
''' true get no commands. The writers share no state beyond the dataset and the helper.
''' </summary>
Module CLI_FCSwitch

    ''' <summary>
    ''' The call order below fixes the order of the blocks handed to print_to_file for each
    ''' _switchconfig.txt name. VSANs are therefore declared and ports assigned before any alias
    ''' refers to a VSAN.
    ''' </summary>
    Sub Output_FCSwitch(ByVal FilerDS As CalreRix.FilerDataSet)


        ' An exception from any writer or from the helper ends the run here, so the writers not
        ' yet called are skipped and only a message box is shown.
        Try

            Dim helper As New CalreRix.DBHelper(FilerDS)


            'Switch
            Switch_VSAN_Create(FilerDS, helper)

            Switch_VSAN_Membership(FilerDS, helper)

            Switch_Aliases(FilerDS, helper)

            Switch_Zoning(FilerDS, helper)

        Catch ex As Exception

            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")

        End Try

    End Sub

    ''' <summary>
    ''' Writes one alias for each switch port whose ConnectedItemID is set, named by CreateSANAlias
    ''' and pointing at the address from GetSANAddress. For IsCiscoSwitch switches, separate passes
    ''' over FCSwitch write "conf t" before any alias and "end" after all of them.
    ''' </summary>
    Private Sub Switch_Aliases(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim tempstr As String = ""
        Dim previoustring As String = ""
        Dim hostname As String
        Dim filerdr As CalreRix.FilerDataSet.FilerRow
        Dim FileName As String

        Dim SANAddress As String


        'Print out Start string for Aliases creation, Brocade switch doesn't need this line
        For Each switchdr In FilerDS.FCSwitch

            If helper.IsCiscoSwitch(switchdr.SwitchID) Then

                hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)
                FileName = hostname & "_switchconfig.txt"

                'For Cisco switch, sending Conf t to Switch & Start Creating Alias & Zoning
                tempstr = "conf t"
                print_to_file(FileName, tempstr)

            End If

        Next

        'Create FCAlias based on each port WWPN
        For Each portdr In FilerDS.FCSwitchPort

            ' The file name comes from the port's own SwitchID, so the ports of several switches
            ' interleave into their own files in FCSwitchPort row order.
            hostname = helper.GetSwitchNameBySwitchID(portdr.SwitchID)

            FileName = hostname & "_switchconfig.txt"

            ' A ConnectedItemID of -1 marks a port with nothing connected, and such a port gets no
            ' alias.
            If portdr.ConnectedItemID <> -1 Then

                SANAddress = helper.GetSANAddress(portdr.ConnectedItemID, portdr.ConnectedItemType)

                If helper.IsBrocadeSwitch(portdr.SwitchID) Then
                    ' One self-contained line with both values quoted: alias A1 for address X
                    ' gives alicreate "A1", "X".
                    tempstr = "alicreate " & Chr(34) & helper.CreateSANAlias(portdr.ConnectedItemID, portdr.ConnectedItemType) & Chr(34) & ", " & Chr(34) & SANAddress & Chr(34)
                    print_to_file(FileName, tempstr)

                ElseIf helper.IsCiscoSwitch(portdr.SwitchID) Then
                    ' Three-line block: the alias is declared in the port's VSAN (VSAN 1 when none is
                    ' set, as GetVSAN takes it), the address is added as its pwwn member, and "exit"
                    ' leaves alias mode before the next alias starts.
                    tempstr = "fcalias name " & helper.CreateSANAlias(portdr.ConnectedItemID, portdr.ConnectedItemType) & " vsan " & If(portdr.IsVSANNull, 1, portdr.VSAN)
                    print_to_file(FileName, tempstr)

                    tempstr = "member pwwn " & SANAddress
                    print_to_file(FileName, tempstr)

                    tempstr = "exit"
                    print_to_file(FileName, tempstr)
                End If
            End If

        Next

        'Print out exit command, Brocade switch doesn't need this output line
        For Each switchdr In FilerDS.FCSwitch

            If helper.IsCiscoSwitch(switchdr.SwitchID) Then
                hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)
                FileName = hostname & "_switchconfig.txt"

                tempstr = "end"
                print_to_file(FileName, tempstr)

            End If
        Next

    End Sub


    ''' <summary>
    ''' Writes one zone per Zone row, with members taken from the ZoneMember rows whose ZoneID
    ''' matches. For IsCiscoSwitch switches, separate passes write "conf t" before the zones and
    ''' "end" after them. Those passes walk Zone rather than FCSwitch, so a switch with three zones
    ''' gets three "conf t" lines and three "end" lines.
    ''' </summary>
    Private Sub Switch_Zoning(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim tempstr As String = ""
        Dim previoustring As String = ""
        Dim hostname As String

        Dim FileName As String

        'Print out Start string for Zone creation, Brocade switch doesn't need this line
        For Each zonedr In FilerDS.Zone

            If helper.IsCiscoSwitch(zonedr.SwitchID) Then

                hostname = helper.GetSwitchNameBySwitchID(zonedr.SwitchID)
                FileName = hostname & "_zoning.txt"

                tempstr = "conf t"
                print_to_file(FileName, tempstr)

            End If

        Next

        Dim tempcounter As Long

        'Create zone based on zoneID
        For Each zonedr In FilerDS.Zone
            hostname = helper.GetSwitchNameBySwitchID(zonedr.SwitchID)
            FileName = hostname & "_zoning.txt"

            ' For IsBrocadeSwitch, the whole zone is one zonecreate line, built up in tempstr and
            ' written only after the member loop.
            If helper.IsBrocadeSwitch(zonedr.SwitchID) Then
                tempstr = "zonecreate " & Chr(34) & zonedr.Name & Chr(34) & ", " & Chr(34)
            ElseIf helper.IsCiscoSwitch(zonedr.SwitchID) Then
                ' The zone is declared in the VSAN of its first member, as GetVSAN finds it (VSAN 1
                ' for a zone with no members); the design check flags a zone spanning VSANs.
                Dim zonemembers() As CalreRix.FilerDataSet.ZoneMemberRow = FilerDS.ZoneMember.Select("ZoneID = " & zonedr.ZoneID)
                tempstr = "zone name " & zonedr.Name & " vsan " & If(zonemembers.Length = 0, 1, helper.GetVSAN(zonemembers(0).MemberID, zonemembers(0).MemberType))
                print_to_file(FileName, tempstr)
            End If

            ' Reset for each zone so that the first member gets no separator.
            tempcounter = 0

            'For each zone, create Zone member within the same loop if SAN address is populated.
            For Each zonememberdr As CalreRix.FilerDataSet.ZoneMemberRow In FilerDS.ZoneMember.Select("ZoneID = " & zonedr.ZoneID)
                tempcounter = tempcounter + 1
                If helper.IsBrocadeSwitch(zonedr.SwitchID) Then
                    ' Members are joined with "; ". Zone Z1 with members aliased A and B gives
                    ' zonecreate "Z1", "A; B", and a zone with no member rows gives zonecreate
                    ' "Z1", "".
                    tempstr = tempstr & IIf(tempcounter <> 1, "; ", "") & helper.CreateSANAlias(zonememberdr.MemberID, zonememberdr.MemberType)
                ElseIf helper.IsCiscoSwitch(zonedr.SwitchID) Then
                    tempstr = "member fcalias " & helper.CreateSANAlias(zonememberdr.MemberID, zonememberdr.MemberType)
                    print_to_file(FileName, tempstr)
                End If

            Next

            'Print out the concatenate line properly based on Swtich's type
            If helper.IsBrocadeSwitch(zonedr.SwitchID) Then
                ' Closes the quoted member list opened on the zonecreate line.
                tempstr = tempstr & Chr(34)
                print_to_file(FileName, tempstr)
            ElseIf helper.IsCiscoSwitch(zonedr.SwitchID) Then
                tempstr = "exit"
                print_to_file(FileName, tempstr)
            End If

        Next

        'Print out exit command, Brocade switch doesn't need this output line
        For Each zonedr In FilerDS.Zone
            If helper.IsCiscoSwitch(zonedr.SwitchID) Then

                hostname = helper.GetSwitchNameBySwitchID(zonedr.SwitchID)
                FileName = hostname & "_zoning.txt"

                tempstr = "end"
                print_to_file(FileName, tempstr)

            End If
        Next

    End Sub

    Private Sub Switch_PortConfig(ByVal FilerDS As CalreRix.FilerDataSet)


    End Sub

    ''' <summary>
    ''' For each IsCiscoSwitch switch, declares every distinct VSAN number found on its FCSwitchPort
    ''' rows as "vsan N" plus "vsan N name VSAN_N". These lines sit inside "conf t", "vsan
    ''' database", "exit" and "end". A switch with no qualifying VSAN gets no block.
    ''' </summary>
    Private Sub Switch_VSAN_Create(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim tempstr As String = ""
        Dim previoustring As String = ""

        Dim hostname As String
        Dim FileName As String

        Dim VSANList As New List(Of Long)

        For Each switchdr In FilerDS.FCSwitch

            If helper.IsCiscoSwitch(switchdr.SwitchID) Then

                VSANList.Clear()

                For Each portdr In FilerDS.FCSwitchPort

                    'Adding VSANArray into List object that will be output to the file.
                    If portdr.SwitchID = switchdr.SwitchID AndAlso Not portdr.IsVSANNull AndAlso portdr.VSAN <> 1 AndAlso Not VSANList.Contains(portdr.VSAN) Then
                        ' Null VSANs and VSAN 1 are skipped, and Contains keeps only the first
                        ' occurrence, so the list keeps the order of first appearance. Port VSANs
                        ' 20, 1, 10, 20 give the list 20, 10.
                        VSANList.Add(portdr.VSAN)
                    End If

                Next

                'If VSAN is detected, continue to print out the VSAN itself
                If VSANList.Count > 0 Then

                    'Cisco's VSAN needed to be printed out
                    'When VSANID is detected, there should have only 1 row listed in FilerDB. Use first as default here.

                    hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)
                    FileName = hostname & "_switchconfig.txt"

                    'Conf t
                    tempstr = "conf t"
                    print_to_file(FileName, tempstr)

                    'vsan database
                    tempstr = "vsan database"
                    print_to_file(FileName, tempstr)

                    'Use VSANList item to print out VSAN itself
                    For Each vsanid In VSANList

                        'vsan xxx
                        tempstr = "vsan " & vsanid
                        print_to_file(FileName, tempstr)

                        'vsan xxx name VSAN_XXX
                        tempstr = "vsan " & vsanid & " name VSAN_" & vsanid
                        print_to_file(FileName, tempstr)

                    Next

                    'exit
                    tempstr = "exit"
                    print_to_file(FileName, tempstr)

                    'end
                    tempstr = "end"
                    print_to_file(FileName, tempstr)

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' For each IsCiscoSwitch switch, groups port interfaces by VSAN number in VSANDictionary.
    ''' Inside "vsan database" it then writes "vsan N" and "vsan N interface &lt;list&gt;"
    ''' for each VSAN, then "exit", and ends with "end". Unlike Switch_VSAN_Create, this method does not exclude
    ''' VSAN 1.
    ''' </summary>
    Private Sub Switch_VSAN_Membership(ByVal FilerDS As CalreRix.FilerDataSet, ByVal helper As CalreRix.DBHelper)

        Dim tempstr As String = ""
        Dim previoustring As String = ""

        Dim hostname As String
        Dim FileName As String

        Dim VSANDictionary As New Dictionary(Of Long, String)

        'Adding VSANArray into dictionary based on key = VSANID, Value = fctype/slot/port
        'Dictionary: VSANID, fctype/slot/port
        'Example:
        '            1010, fc3/4, fc4/4, fc4/1
        '            2010, fc5/1, fc5/2
        '            2020, fc4/2
        'Then process dictionary for configuration
        ' vsan VSAN_1010 interface fc3/4, fc4/4, fc4/1
        ' vsan VSAN_2010 interface fc5/1, fc5/2
        ' vsan VSAN_2020 interface fc4/2
        For Each switchdr In FilerDS.FCSwitch
            If helper.IsCiscoSwitch(switchdr.SwitchID) Then

                hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)
                FileName = hostname & "_switchconfig.txt"

                'conf t.
                tempstr = "conf t"
                print_to_file(FileName, tempstr)

                VSANDictionary.Clear()

                For Each portdr In FilerDS.FCSwitchPort

                    If portdr.SwitchID <> switchdr.SwitchID Then Continue For

                    If Not portdr.IsVSANNull Then
                        If Not VSANDictionary.ContainsKey(portdr.VSAN) Then
                            ' A new VSAN starts with an empty string, so the length test below
                            ' adds the ", " separator only from the second interface on.
                            VSANDictionary.Add(portdr.VSAN, "")
                        End If

                        If VSANDictionary(portdr.VSAN).Length > 0 Then
                            VSANDictionary(portdr.VSAN) += ", "
                        End If
                    End If

                    If Not portdr.IsVSANNull Then
                        ' Each interface is written as "fc<slot>/<port name>", with the slot taken
                        ' from GetSwitchModuleSlotByPortID. Ports named 4 in slot 3 and 4 in slot
                        ' 4, both in VSAN 1010, give "vsan 1010 interface fc3/4, fc4/4".
                        VSANDictionary(portdr.VSAN) += "fc" & helper.GetSwitchModuleSlotByPortID(portdr.PortID) & "/" & portdr.Name
                    End If

                Next

                hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)
                FileName = hostname & "_switchconfig.txt"

                'conf t
                tempstr = "conf t"
                print_to_file(FileName, tempstr)

                'vsan database
                tempstr = "vsan database"
                print_to_file(FileName, tempstr)

                'Use VSANDictionary Key and Value to create each VSAN membership
                For Each vsanmember In VSANDictionary

                    'VSAN membership require 1. Create appropriate VSANID, and 2. Assign interface to the VSANID
                    'vsan xxx in the beginning
                    hostname = helper.GetSwitchNameBySwitchID(switchdr.SwitchID)

                    ' Each VSAN is declared before its interfaces are assigned to it.
                    tempstr = "vsan " & vsanmember.Key
                    print_to_file(FileName, tempstr)

                    'vsan xxx interface /// member fc3/4 fc4/4 fc4/1
                    tempstr = "vsan " & vsanmember.Key & " interface " & vsanmember.Value
                    print_to_file(FileName, tempstr)

                Next

                'Exit to the beginning of switch prompt after create membership
                tempstr = "exit"
                print_to_file(FileName, tempstr)

                'end
                tempstr = "end"
                print_to_file(FileName, tempstr)

            End If
        Next

    End Sub


End Module
