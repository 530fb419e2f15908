Module ErrorCheck_SAN
    ''' <summary>
    ''' Looks up the switch name for every FC switch port row, but records nothing in ErrDS.
    ''' </summary>
    Friend Sub Check_SAN(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim Details As String = ""
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim sNodeIDENT As String
        Dim sType As String
        For Each FCSwitchRow As CalreRix.FilerDataSet.FCSwitchPortRow In FilerDS.FCSwitchPort
            sNodeIDENT = DBH.GetSwitchNameBySwitchID(FCSwitchRow.SwitchID)
            sType = "Switch"

        Next
    End Sub
    ''' <summary>
    ''' Two passes run over each zone's member rows, which are selected by ZoneID. The first pass
    ''' compares each member's VSAN with the member before it. The second pass counts targets and
    ''' initiators so that empty or one-sided zones can be reported.
    ''' </summary>
    Friend Sub Check_Zoning(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim Details As String
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim sNodeIDENT As String
        Dim sType As String
        Dim nInits As Long
        Dim nTargets As Long
        Dim VSAN As Long
        Dim prevVSAN As Long
        Dim nThisMember As Long

        For Each drZone As CalreRix.FilerDataSet.ZoneRow In FilerDS.Zone
            sNodeIDENT = DBH.GetSwitchNameBySwitchID(drZone.SwitchID)
            sType = "Zoning"
            '- Check for zones spanning VSANs, and multi-zone members
            ' We'll check across all members, checking pairs in each loop, so if we get three
            ' members in three different VSANs, we'll flag the zone once for the pair 0 and 1
            ' then again for the pair 1 and 2.
            nThisMember = 0
            ' The pairs are adjacent in the order Select returns them. So members in VSANs 10, 20,
            ' 10 add two Error rows for the zone, while 10, 10, 20 add only one.
            For Each drZoneMember As CalreRix.FilerDataSet.ZoneMemberRow In FilerDS.ZoneMember.Select("ZoneID = " & drZone.ZoneID)
                ' Find the VSAN of this member
                VSAN = DBH.GetVSAN(drZoneMember.MemberID, drZoneMember.MemberType)
                ' nThisMember restarts at zero for each zone, so the prevVSAN left over from the
                ' previous zone is never compared with this zone's first member.
                nThisMember = nThisMember + 1
                If nThisMember > 1 Then
                    ' Since this is not the first member, check against the last.
                    If prevVSAN <> VSAN Then
                        Details = "Zone " & drZone.Name & " has members in different VSANs."
                        ErrDS.List.AddListRow(drZone.ZoneID, Details, sNodeIDENT, _
                               sType, drZone.Name, "Error")
                    End If
                End If ' - port the VSAN to prevVSAN so we can test the next member against it.
                prevVSAN = VSAN
            Next
            nInits = 0
            nTargets = 0
            For Each drZoneMember As CalreRix.FilerDataSet.ZoneMemberRow In FilerDS.ZoneMember.Select("ZoneID = " & drZone.ZoneID)
                Select Case drZoneMember.MemberType
                    ' Target ports and target nodes both count as targets.
                    Case CalreRix.SDS_Globals.NodeType.Target_Port, CalreRix.SDS_Globals.NodeType.Target_Node
                        nTargets = nTargets + 1
                    Case CalreRix.SDS_Globals.NodeType.Initiator_Port
                        nInits = nInits + 1
                    Case Else
                        ' Any other member type shows a message box and counts as neither. A zone
                        ' whose members are all of other types is therefore reported below as
                        ' empty.
                        MsgBox("ErrorCheckEngine.ErrorCheck_SAN.Check_Zoning(): Got unexpected zone member type (" & CInt(drZoneMember.MemberType) & ")")
                End Select
            Next
            ' A zone with neither side is an Error. A zone missing only initiators or only targets
            ' is a Warning. A zone with both adds nothing.
            If (nInits = 0) AndAlso (nTargets = 0) Then
                Details = "Zone " & drZone.Name & " is an empty zone."
                ErrDS.List.AddListRow(drZone.ZoneID, Details, sNodeIDENT, _
                   sType, drZone.Name, "Error")
            ElseIf nInits = 0 Then
                Details = "Zone " & drZone.Name & " has no initiators in the zone."
                ErrDS.List.AddListRow(drZone.ZoneID, Details, sNodeIDENT, _
                   sType, drZone.Name, "Warning")
            ElseIf nTargets = 0 Then
                Details = "Zone " & drZone.Name & " has no targets in the zone."
                ErrDS.List.AddListRow(drZone.ZoneID, Details, sNodeIDENT, _
                   sType, drZone.Name, "Warning")
            End If
        Next

    End Sub
    ''' <summary>
    ''' Adds a Warning for each controller that has two or more target ports when every one of them
    ''' resolves, through GetSwitchIDByConnectedPortID, to the same switch ID.
    ''' </summary>
    Friend Sub Check_SAN_Connectivity(ByVal FilerDS As CalreRix.FilerDataSet, ByRef ErrDS As CalreRix.ErrorList)
        Dim DBH As New CalreRix.DBHelper(FilerDS)
        Dim PortNum As Long = 0
        Dim bFlag As Boolean = False
        Dim prevSwitchID As Long
        Dim ThisSwitchID As Long
        Dim ThisTargetPortID As Long
        ' With fewer than two switches in the design, no controller could be split across
        ' switches, so no controller is checked.
        If FilerDS.FCSwitch.Count < 2 Then Exit Sub
        For Each drFiler As CalreRix.FilerDataSet.FilerRow In FilerDS.Filer
            ' Controllers with fewer than two target ports are skipped, so they never get this
            ' warning.
            If DBH.GetTargetPortCount(drFiler.FilerID) < 2 Then Continue For
            PortNum = 0 ' The port counter starts at 1 the first time through the loop
            bFlag = False ' Innocent until proven guilty
            For Each ThisTargetPortID In DBH.GetTargetPortIDList(drFiler.FilerID)
                PortNum = PortNum + 1
                ThisSwitchID = DBH.GetSwitchIDByConnectedPortID(ThisTargetPortID, CalreRix.SDS_Globals.NodeType.Target_Port)
                ' From the second port on, each switch ID is compared with the previous port's.
                ' Ports on switches 3, 3, 5 set bFlag at the third port. Ports on 3, 3, 3 leave
                ' bFlag False and add the warning.
                If (PortNum >= 2) Then
                    If prevSwitchID <> ThisSwitchID Then
                        ' We've found two target ports from this controller that are cabled to two different
                        ' switches - so no need to look further for this controller
                        bFlag = True
                    End If
                End If
                ' prevSwitchID carries over from the previous controller. It is only read once
                ' PortNum reaches 2, though, and by then it has been overwritten with this
                ' controller's first port.
                prevSwitchID = ThisSwitchID
            Next

            If bFlag = False Then
                Dim sDetail As String = "Controller " & drFiler.Hostname & " has (at least) two target FC ports and they are not configured to two different switches."
                ' The row is keyed by FilerID, with "Controllers" as its type and the hostname as
                ' both node and object.
                ErrDS.List.AddListRow(drFiler.FilerID, sDetail, drFiler.Hostname, "Controllers", drFiler.Hostname, "Warning")
            End If
        Next

    End Sub
End Module
