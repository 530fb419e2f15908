' Saves a design into a scenario state file through an ExampleContext, then rebuilds windows on
' that same file to check that what was saved comes back. The design is saved through the
' context's RequestSave and then through the window's own menu item. The file is parsed back as a
' root node between windows, and each window is closed before the next one is started on the path.
' A path where no state has been written opens an empty, untitled design.
Imports StorageDesignStudio.Example

''' <summary>Job 10: the design saved into the host's scenario reopens from the scenario's saved state.</summary>
Public Class HostSaveTests

    <Fact>
    Public Sub ScenarioStateReopensTheSameDesign()
        OnUi(Sub()
                 Dim stateFile As String = Path.Combine(TempDir, "scenario.xml")
                 Dim window As frmMain = StartWindow(New ExampleContext(stateFile))
                 Dim context As ExampleContext
                 Try
                     BuildPair(window, "Scenario")
                     AddVolume(window, "fas1", "aggr1", "vol1", 500)
                     ' The host's Save asks the plug-in for its state.
                     context = CType(Field(Of Object)(window, "owner"), ExampleContext)
                     context.RequestSave()
                     Assert.Equal("Saved to My Portfolio", Find(Of Control)(window, "StatusBar_Status").Text)
                 Finally
                     window.Close()
                 End Try
                 ' The node factory parses the saved text; the cast fails the test with an
                 ' exception if the file does not hold a root data node.
                 Dim saved As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode = CType(com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioNodeFactory.Instance.createNode(File.ReadAllText(stateFile)), com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode)
                 Assert.Equal("com.galdalor.ngs.StorageDesignStudio", saved.Specifications.PluginID)
                 Assert.NotNull(saved.UserSelections.FindChildNodeByType("nodeSerializedData", False))

                 ' A new view of the scenario opens on its saved state.
                 window = StartWindow(New ExampleContext(stateFile))
                 Try
                     Assert.Equal({"Acme", "Scenario"}, {Design(window).CustomerName, Design(window).ProjectName})
                     ' The pair built as Scenario gives two filer rows; ordering the hostnames
                     ' makes the check independent of row order in the reopened data set.
                     Assert.Equal({"fas1", "fas2"}, Design(window).FilerDS.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                     Assert.Equal({"vol1"}, StorageNode(window, "fas1", "aggr1").Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))
                     Assert.Equal("Storage Design Studio - Acme - Scenario", window.Text)

                     ' Changed and saved again with the window's menu item, into the same state.
                     AddVolume(window, "fas1", "aggr1", "vol2", 100)
                     ' The menu item writes into the same state file, so the third window, built
                     ' on stateFile, must see both vol1 and vol2.
                     Menu(window, "clCopyToMyPortfolio").PerformClick()
                 Finally
                     window.Close()
                 End Try
                 window = StartWindow(New ExampleContext(stateFile))
                 Try
                     Assert.Equal({"vol1", "vol2"}, Design(window).FilerDS.FlexVol.Select(Function(v) v.Name).OrderBy(Function(n) n))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub NewScenarioOpensWithoutADesign()
        OnUi(Sub()
                 ' Nothing is written at none.xml in this test, so the window starts with no
                 ' project rows and the bare title with no customer or project suffix.
                 Dim window As frmMain = StartWindow(New ExampleContext(Path.Combine(TempDir, "none.xml")))
                 Try
                     Assert.Equal(0, Design(window).FilerDS.Project.Count)
                     Assert.Equal("Storage Design Studio", window.Text)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
