Imports CalreRix

''' <summary>
''' Writes one export line per NFSExport row, in table order, to the owning appliance's _cmds.txt
''' file. Output_NFS turns any exception into the generic message box.
''' </summary>
Module CLI_NFS

    ''' ***** Main NFS CLI Module *****
    ''' ***** Do NOT Modify *****
    Public Sub Output_NFS(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Try
            NFS_Exports(FilerDS, helper)
        Catch ex As Exception
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")
        End Try
    End Sub

    ''' ***** NFS Export CLI *****
    Private Sub NFS_Exports(ByVal FilerDS As FilerDataSet, ByVal helper As DBHelper)
        Dim filerhostname As String
        Dim cmd As String = ""
        Dim result As String = ""

        For Each NFSExportRow As FilerDataSet.NFSExportRow In FilerDS.NFSExport
            filerhostname = helper.GetHostnamebyFilerID(NFSExportRow.FilerID)
            result = filerhostname & "_cmds.txt"
            ' ExportString is passed through unchanged as the -p argument, giving "exportfs -p
            ' <ExportString> <expFullPath>".
            cmd = "exportfs -p " & NFSExportRow.ExportString & " " & NFSExportRow.expFullPath
            print_to_file(result, cmd)
        Next

    End Sub
End Module
