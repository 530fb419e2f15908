Imports GaldaLor.ASPEN.Plugin_Output_CLI
Imports System.IO

Namespace Global.CalreRix.CLI.Output

    ''' <summary>
    ''' Runs the Output_* modules over a project; each appends its commands, line by line, to the
    ''' file it names (a controller's "&lt;hostname&gt;_cmds.txt", a switch's configuration and
    ''' zoning files) in the project's CLI folder, "&lt;save dir&gt;CLI\". A file is started afresh
    ''' the first time a run writes to it.
    ''' </summary>
    Public Module CLI_Output_Engine

        Private OutputDir As String
        Private ReadOnly startedFiles As New List(Of String)

        Public Sub print_to_file(ByVal FileName As String, ByVal line As String)
            Dim path As String = OutputDir & FileName
            If Not startedFiles.Contains(path) Then
                startedFiles.Add(path)
                File.WriteAllText(path, "")
            End If
            File.AppendAllText(path, line & vbCrLf)
        End Sub

        ''' <summary>Writes all the command files of the project and returns their folder.</summary>
        Public Function RunCLIOutput(ByVal project As SDSProject) As String
            Dim FilerDS As FilerDataSet = project.FilerDS
            OutputDir = ASPEN_Util.GenerateSaveDirStandAlone(project.CustomerName, project.ProjectName) & "CLI\"
            Directory.CreateDirectory(OutputDir)
            startedFiles.Clear()

            Output_CFMode(FilerDS)
            Output_Aggregates(FilerDS)
            Output_Flexvols(FilerDS)
            Output_IPSpace(FilerDS)
            Output_Multistore(FilerDS, project.helper)
            Output_CIFS(FilerDS)
            Output_NFS(FilerDS, project.helper)
            Output_iGroups(FilerDS)
            Output_LUNs(FilerDS)
            Output_FCSwitch(FilerDS)
            Return OutputDir
        End Function

    End Module

End Namespace
