Imports System.Xml.Linq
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

    Private Shared Function Shapes(ByVal drawing As XDocument, ByVal strPage As String) As String()
        Return drawing.Root.Elements("Page").Single(Function(p) p.@name = strPage).Elements("Shape").Select(Function(s) s.@master & ": " & s.<Text>.Value).ToArray()
    End Function

    <Fact>
    Public Sub VisioOutputDrawsTheCabinetView()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Visio")
                 OutputPlugin("Visio Output").Run(proj)
                 Dim drawing As XDocument = XDocument.Load(OutputDir("Acme", "Visio", "Visio", "Acme_Visio.vsd"))
                 Assert.Equal({"Cabinet View"}, drawing.Root.Elements("Page").Select(Function(p) p.@name))
                 Assert.Equal({"Small Title min margin: ", "42U Cabinet: Cabinet 1", "FAS3140: Hostname: filer1/filer2", "DS4243: Disk Type:"}, Shapes(drawing, "Cabinet View"))
                 ' The shelf is glued into cabinet slot 10.
                 Assert.Equal("2:7,24,0", drawing...<Shape>.Single(Function(s) s.@master = "DS4243").<Cell>.Single(Function(c) c.@name = "BeginX").@gluedTo)
                 Assert.Contains("6 Visio/Acme", Owner.Metrics)
             End Sub)
    End Sub

    <Fact>
    Public Sub AdvancedVisioOutputAddsRearAndLogicalViews()
        OnUi(Sub()
                 SDS_Globals.Feature_Advanced = True
                 Answers("Visio Output Options") = Sub(f) f.DialogResult = DialogResult.OK
                 Try
                     Dim proj As SDSProject = NewProject("Acme", "VisioAdv")
                     OutputPlugin("Visio Output").Run(proj)
                     Dim drawing As XDocument = XDocument.Load(OutputDir("Acme", "VisioAdv", "Visio", "Acme_VisioAdv.vsd"))
                     Assert.Equal({"Cabinet View", "Cabling Diagram for cluster1", "filer1 Logical", "filer2 Logical"}, drawing.Root.Elements("Page").Select(Function(p) p.@name))
                     Assert.Contains(Shapes(drawing, "Cabling Diagram for cluster1"), Function(s) s.StartsWith("DS4243 SAS empty: ") AndAlso s.Contains("Shelf ID: 10"))
                     Assert.Equal({"Rectangle: aggr1 (14 x 450SAS15K, RAID-DP)", "Rectangle: vol1 (500 GB)", "Rectangle: lun1 (100 GB)"}, Shapes(drawing, "filer1 Logical").Skip(1))
                     Assert.Contains("1 VisioAdv/Acme", Owner.Metrics)
                 Finally
                     SDS_Globals.Feature_Advanced = False
                 End Try
             End Sub)
    End Sub

End Class
