Imports CalreRix.FilerDataSet
Imports CalreRix.CLI.Output

Module CLI_CFmode
    Public Sub Output_CFMode(ByVal FilerDS As CalreRix.FilerDataSet)
        Try
            CF_mode(FilerDS)
        Catch ex As Exception
            MsgBox("An internal error occur while generating the output, Please try again later. If the problem persists, please contact Synergy support team")

        End Try
    End Sub
    Private Sub CF_mode(ByVal FilerDS As CalreRix.FilerDataSet)
        Dim newFilerName As String
        Dim cmd As String = ""
        Dim cmdsFileName As String = ""
        Dim DB As New CalreRix.DBHelper(FilerDS)

        ' Every controller row gets exactly one cfmode line in its own command file, whether or
        ' not it has aggregates.
        For Each FilerObj As FilerRow In FilerDS.Filer

            newFilerName = DB.GetHostnamebyFilerID(FilerObj.FilerID)

            cmdsFileName = newFilerName & "_cmds.txt"
            ' The three commands share one line, separated by semicolons. The cfmode setting is
            ' forced with -f under advanced privilege, and the privilege level then returns to
            ' admin.
            cmd = "priv set advanced ; fcp set cfmode -f " & FilerObj.CFMode & " ; priv set admin"
            CLI_Output_Engine.print_to_file(cmdsFileName, cmd)

        Next


    End Sub

End Module
