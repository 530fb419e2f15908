' These tests check that an SDSProject survives a save and a load, keeps rotating backups, is
' upgraded from the old format when it loads, round-trips through a My Portfolio node and loads
' from a translated scenario. Every body that touches the project runs inside OnUi. Save paths
' come from SaveFile and are resolved with FixFileName before the files are read. The autosave
' tests set the interval setting to 0 before AutoSave starts, poll for the copy in RecentSaveFiles
' for up to 20 s, and in Finally close the autosave and set the interval back to 1.
Imports Xunit
Imports GaldaLor.Synergy.Plugin.Interfaces

''' <summary>Job 1: a project is saved, loaded, upgraded, carried through My Portfolio and autosaved.</summary>
Public Class ProjectTests

    ''' <summary>
    ''' The save path is built from the OutputPath setting plus the customer and project names, so
    ''' every test's files land under that customer's output folder.
    ''' </summary>
    Private Shared Function SaveFile(ByVal proj As SDSProject) As String
        Return ASPEN_Util.GenerateSaveFilePath(CStr(SDS_Globals.ASPEN_Settings("OutputPath")), proj.CustomerName, proj.ProjectName, "")
    End Function

    <Fact>
    Public Sub SavedProjectLoadsBackEqualAndKeepsFiveBackups()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Backups")
                 Dim strFile As String = SaveFile(proj)
                 ' Backups are named to the second: one save a second, six of them moved aside.
                 For i As Integer = 1 To 7
                     ' The 1050 ms gap, a little over a second, keeps two saves from sharing a
                     ' second-stamped backup name. The first save writes the file and the later
                     ' six move copies aside.
                     If i > 1 Then Threading.Thread.Sleep(1050)
                     proj.Save_Project_File(strFile)
                 Next
                 Assert.True(File.Exists(ASPEN_Util.FixFileName(strFile)))
                 Dim strBackups As String = Path.Combine(Path.GetDirectoryName(ASPEN_Util.FixFileName(strFile)), "RecentSaveFiles")
                 ' Six copies were moved aside but five are expected, so the oldest is dropped.
                 Assert.Equal(5, Directory.GetFiles(strBackups).Length)

                 Dim loaded As New SDSProject()
                 ' The My Portfolio project is assigned before LoadProject, the order every load
                 ' in these tests keeps.
                 loaded.MPProject = proj.MPProject
                 loaded.LoadProject(strFile, Nothing)
                 ' Each table becomes its name followed by its row count, for example
                 ' "Aggregate1", so a table lost or a row dropped changes the joined string.
                 Assert.Equal(String.Join(" ", From t As DataTable In proj.FilerDS.Tables Select t.TableName & t.Rows.Count),
                              String.Join(" ", From t As DataTable In loaded.FilerDS.Tables Select t.TableName & t.Rows.Count))
                 Dim aggr As FilerDataSet.AggregateRow = loaded.FilerDS.Aggregate(0)
                 Assert.Equal("aggr1", aggr.Name)
                 Assert.Equal("filer1", aggr.FilerRow.Hostname)
                 Assert.Equal("vol1", aggr.GetFlexVolRows()(0).Name)
                 Assert.Equal("/vol/vol1/lun1", loaded.FilerDS.LUN(0).expFullPath)
                 Assert.Equal("Backups", loaded.ProjectName)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASaveInTheSameSecondAsTheLastIsWritten()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Twice")
                 Dim strFile As String = SaveFile(proj)
                 proj.Save_Project_File(strFile)
                 ' Early in a second, so the next two saves move the file aside under one backup name.
                 While Now.Millisecond > 300
                     Threading.Thread.Sleep(10)
                 End While
                 proj.Save_Project_File(strFile)
                 ' The rename between the saves means the reread below only passes if the third
                 ' save's data reached the disk.
                 proj.FilerDS.Aggregate(0).Name = "aggr_saved"
                 proj.Save_Project_File(strFile)
                 Dim reread As New FilerDataSet()
                 reread.ReadXml(ASPEN_Util.FixFileName(strFile))
                 Assert.Equal("aggr_saved", reread.Aggregate(0).Name)
             End Sub)
    End Sub

    <Fact>
    Public Sub ASaveThatCannotBeWrittenFails()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Unwritable")
                 Dim strFile As String = SaveFile(proj)
                 ' A file stands where the project's folder would be.
                 Dim strFolder As String = Path.GetDirectoryName(ASPEN_Util.FixFileName(strFile))
                 ' The parent is made first so the save fails on the file in the folder's place. A
                 ' missing parent would throw DirectoryNotFoundException, which is also an
                 ' IOException, and the test would pass for the wrong reason.
                 Directory.CreateDirectory(Path.GetDirectoryName(strFolder))
                 File.WriteAllText(strFolder, "")
                 Assert.ThrowsAny(Of IOException)(Sub() proj.Save_Project_File(strFile))
             End Sub)
    End Sub

    <Fact>
    Public Sub OldProjectIsUpgradedOnLoad()
        OnUi(Sub()
                 Dim old As SDSProject = NewProject("Acme", "Old", bOldFormat:=True)
                 ' With AggrType cleared, only the upgrade on load can set the 32-bit type
                 ' asserted below.
                 old.FilerDS.Aggregate(0).SetAggrTypeNull()
                 Dim strFile As String = SaveFile(old)
                 old.Save_Project_File(strFile)

                 Dim loaded As New SDSProject() With {.MPProject = old.MPProject}
                 loaded.LoadProject(strFile, Nothing)
                 ' A RAID group per started 14 disks, of the aggregate's disks; 32-bit on ONTAP 7.
                 Dim rg As FilerDataSet.RaidGroupRow = loaded.FilerDS.RaidGroup.Single()
                 Assert.Equal(14, rg.RGSize)
                 Assert.Equal(14, rg.GetRaidGroupDisksRows().Single().Disks)
                 Assert.Equal(CShort(SDS_Globals.AggregateType.Aggr32Bit), loaded.FilerDS.Aggregate(0).AggrType)
                 ' The upgraded project was written back.
                 Dim reread As New FilerDataSet()
                 reread.ReadXml(ASPEN_Util.FixFileName(strFile))
                 ' A fresh FilerDataSet is read from disk, not from the loaded object, so this
                 ' proves the upgrade was saved.
                 Assert.Equal(1, reread.RaidGroup.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub PortfolioNodeCarriesTheProjectBack()
        OnUi(Sub()
                 Dim proj As SDSProject = NewProject("Acme", "Portfolio")
                 ' The root node comes from the plugin API's own factory, and
                 ' createMyPortfolioDataNode fills its Results and UserSelections branches.
                 Dim root As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode = com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioNodeFactory.Instance.createDataRootNode(New TestPlugin())
                 proj.createMyPortfolioDataNode(Nothing, root)
                 Assert.Equal("Acme", root.Results.FindChildNodeByType("NodeCustomerName", False).TextData)
                 Assert.Equal("aggr1: Usable Space 4288 GiB", root.Results.FindChildNodeByType("NodeAggr", True).Label)

                 Dim fromBytes As New SDSProject() With {.MPProject = proj.MPProject}
                 ' The project is rebuilt only from the byte data stored in the node, through the
                 ' stream overload of LoadProject.
                 fromBytes.LoadProject(New MemoryStream(root.UserSelections.FindChildNodeByType("nodeSerializedData", False).ByteData), Nothing)
                 Assert.Equal("lun1", fromBytes.FilerDS.LUN(0).Name)
                 Assert.Equal(proj.FilerDS.FlexVol(0).Size, fromBytes.FilerDS.FlexVol(0).Size)

             End Sub)
    End Sub

    <Fact>
    Public Sub TranslatedScenarioLoads()
        OnUi(Sub()
                 ' A scenario of the other tools, as the host hands it over: two controllers, two DS4243 shelves.
                 Dim dm As GaldaLor.Synergy.Data.DM = GaldaLor.Synergy.Data.LazyDataManagerLoader.DataManager
                 Dim model As New GaldaLor.Synergy.Model.Things.ScenarioModel(New GaldaLor.Synergy.Core.ModelSupport.SimpleStorageForModels())
                 Dim system As GaldaLor.Synergy.Model.Things.StorageSystem = New GaldaLor.Synergy.Model.Building.StorageSystemBuilder().CreateSystem(model, "FAS3140HA", "8.1") _
                     .WithExternalShelves(dm.Shelf.Single(Function(s) s.ShelfName = "DS4243"), 2) _
                     .Containing(dm.Drive.Single(Function(d) d.PartNumber = "X421A"))
                 Call New GaldaLor.Synergy.Model.Building.AggregateBuilder(system).FillWithAggregates(True)

                 ' Without a saved file, the My Portfolio project is built here to supply the
                 ' customer and project names.
                 Dim proj As New SDSProject() With {.MPProject = New GaldaLor.Synergy.MyPortfolio.Model.Project() With {.CustomerName = "Acme", .Name = "Scenario"}}
                 Assert.True(proj.LoadProject(GaldaLor.Synergy.Model.Translation.ExtendsScenarioModel.TranslateToPortableModel(model)))
                 ' Both sides are sorted because the translated hostnames need not come in the
                 ' controllers' order.
                 Assert.Equal(system.Controllers.Select(Function(c) c.Name).OrderBy(Function(n) n), proj.FilerDS.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                 Assert.Equal(system.Controllers.SelectMany(Function(c) c.Aggregates).Select(Function(a) a.Name).OrderBy(Function(n) n), proj.FilerDS.Aggregate.Select(Function(a) a.Name).OrderBy(Function(n) n))
                 Assert.Equal(2, proj.FilerDS.DiskShelf.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub AutosaveWritesACopyAfterAChange()
        Dim proj As SDSProject = Nothing
        Dim strCopy As String = Nothing
        OnUi(Sub()
                 proj = NewProject("Acme", "Autosave")
                 proj.Save_Project_File(SaveFile(proj))
                 strCopy = Path.Combine(Path.GetDirectoryName(ASPEN_Util.FixFileName(SaveFile(proj))), "RecentSaveFiles", "Acme_Autosave_AutoGenerate.ads")
             End Sub)
        ' The interval setting is changed before AutoSave starts and is restored in Finally, so
        ' later tests see 1 again.
        SDS_Globals.ASPEN_Settings("OptionAutoSaveProjectIntervals") = 0
        Dim auto As New AutoSaveProject()
        OnUi(Sub() auto.AutoSave(proj))
        Try
            Threading.Thread.Sleep(500)
            ' Half a second with no edit produces no copy, which shows that a copy waits for a
            ' change.
            Assert.False(File.Exists(strCopy))
            OnUi(Sub() proj.FilerDS.Aggregate(0).Name = "aggr_renamed")
            Dim sw As Stopwatch = Stopwatch.StartNew()
            ' Polling every 100 ms, with a 20 s limit, lets the test pass as soon as the
            ' background copy appears.
            While Not File.Exists(strCopy) AndAlso sw.ElapsedMilliseconds < 20000
                Threading.Thread.Sleep(100)
            End While
            Assert.True(File.Exists(strCopy))
        Finally
            ' Closing in Finally stops the autosave even when an assertion above fails.
            auto.CloseAutoSave()
            SDS_Globals.ASPEN_Settings("OptionAutoSaveProjectIntervals") = 1
        End Try
    End Sub

    <Fact>
    Public Sub AutosaveTakesNoCopyInTheMiddleOfAnEdit()
        Dim proj As SDSProject = Nothing
        Dim strCopy As String = Nothing
        ' The autosave is created before Try so that Finally can always close it.
        Dim auto As New AutoSaveProject()
        SDS_Globals.ASPEN_Settings("OptionAutoSaveProjectIntervals") = 0
        Try
            OnUi(Sub()
                     proj = NewProject("Acme", "Midway")
                     proj.Save_Project_File(SaveFile(proj))
                     strCopy = Path.Combine(Path.GetDirectoryName(ASPEN_Util.FixFileName(SaveFile(proj))), "RecentSaveFiles", "Acme_Midway_AutoGenerate.ads")
                     ' Started on the UI thread, as the SDS window starts it.
                     auto.AutoSave(proj)
                 End Sub)
            Threading.Thread.Sleep(500)
            ' The flag starts True, so the assertion fails if the check between the edits never
            ' runs.
            Dim bWrittenMidway As Boolean = True
            OnUi(Sub()
                     ' One edit in two steps: no copy is to be written between them.
                     proj.FilerDS.Aggregate(0).Name = "aggr_renamed"
                     ' Sleeping inside OnUi holds the UI thread for 2 s between the two halves of
                     ' the edit, and the autosave must not write during that time.
                     Threading.Thread.Sleep(2000)
                     bWrittenMidway = File.Exists(strCopy)
                     proj.FilerDS.FlexVol(0).Name = "vol_renamed"
                 End Sub)
            ' The assertion runs after OnUi returns, using the value captured inside it.
            Assert.False(bWrittenMidway)
            Dim sw As Stopwatch = Stopwatch.StartNew()
            While Not File.Exists(strCopy) AndAlso sw.ElapsedMilliseconds < 20000
                Threading.Thread.Sleep(100)
            End While
            Assert.True(File.Exists(strCopy))
        Finally
            auto.CloseAutoSave()
            SDS_Globals.ASPEN_Settings("OptionAutoSaveProjectIntervals") = 1
        End Try
    End Sub

End Class
