Imports Xunit

''' <summary>Jobs 4 to 8: the output plug-ins, found in the plug-in folder, run on a design.</summary>
Public Class OutputTests

    Private Shared Function OutputDir(ByVal ParamArray parts As String()) As String
        Return Path.Combine({CStr(SDS_Globals.ASPEN_Settings("OutputPath")).Replace("\", "/")}.Concat(parts).ToArray())
    End Function

    <Fact>
    Public Sub CliOutputWritesTheControllersCommands()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "CLI")
                 OutputPlugin("CLI Output").Run(proj)
                 Dim lines As String() = File.ReadAllLines(OutputDir("Acme", "CLI", "CLI", "filer1_cmds.txt"))
                 Assert.Contains("aggr create aggr1  -T FCAL -r 14 -t raid_dp  -R 15000 14@418", lines)
                 Assert.Contains("vol create vol1 aggr1 500g", lines)
                 Assert.Contains("qtree security /vol/vol1 unix", lines)
                 Assert.Contains("lun create -s 100g -t windows /vol/vol1/lun1", lines)
                 Assert.Contains("lun map /vol/vol1/lun1 ig_host1 0", lines)
                 Assert.DoesNotContain(File.ReadAllLines(OutputDir("Acme", "CLI", "CLI", "filer2_cmds.txt")), Function(l) l.StartsWith("vol create"))
                 Assert.Contains("2 CLI/Acme", Owner.Metrics)
             End Sub)
    End Sub

End Class
