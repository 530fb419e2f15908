Imports CalreRix

''' <summary>
''' Writes IP space commands to each appliance's _cmds.txt file. IPSpace_Create first emits one
''' create line per IP space. IPSpace_Assign then emits one line per IP space that lists the network
''' interfaces belonging to it, so creation lines come before assignment lines.
''' </summary>
Module CLI_IPSpace

    ''' ***** Main IPSpace CLI Module *****
    ''' ***** Do NOT Modify *****
    Public Sub Output_IPSpace(ByVal FilerDS As FilerDataSet)
        Dim helper As New DBHelper(FilerDS)

        IPSpace_Create(FilerDS, helper)
        IPSpace_Assign(FilerDS, helper)
    End Sub

    ''' ***** CLI IPSpace Create *****
    Private Sub IPSpace_Create(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each IPSpaceRow As FilerDataSet.IPSpaceRow In FilerDS.IPSpace
            filerhostname = helper.GetHostnamebyFilerID(IPSpaceRow.FilerID)
            result = filerhostname & "_cmds.txt"
            ' The IP space named default-ipspace is never created here.
            If Not IPSpaceRow.Name = "default-ipspace" Then
                cmd = "ipspace create " & IPSpaceRow.Name
                print_to_file(result, cmd)
            End If
        Next
    End Sub

    ''' ***** CLI IPSpace Assign *****
    Private Sub IPSpace_Assign(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""
        For Each IPSpaceRow As FilerDataSet.IPSpaceRow In FilerDS.IPSpace
            If IPSpaceRow.Name = "default-ipspace" Then
            Else
                cmd = "ipspace assign " & IPSpaceRow.Name & " "
                For Each NetworkInterfaceRow As FilerDataSet.NetworkInterfaceRow In FilerDS.NetworkInterface
                    filerhostname = helper.GetHostnamebyFilerID(IPSpaceRow.FilerID)
                    result = filerhostname & "_cmds.txt"
                    ' An interface is listed only when it is on the same appliance and in this IP
                    ' space. Interfaces e0a and e0b in ips1 give "ipspace assign ips1 e0a e0b ".
                    If IPSpaceRow.FilerID = NetworkInterfaceRow.FilerID And IPSpaceRow.IPSpaceID = NetworkInterfaceRow.IPSpaceID Then
                        cmd = cmd & NetworkInterfaceRow.Name & " "
                    End If
                Next
                print_to_file(result, cmd)
            End If
        Next
    End Sub
End Module
