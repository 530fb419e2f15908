Imports Xunit
Imports GaldaLor.Synergy.Plugin.Interfaces

''' <summary>Job 1: a project is saved, loaded, upgraded, carried through My Portfolio and autosaved.</summary>
Public Class ProjectTests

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
                     If i > 1 Then Threading.Thread.Sleep(1050)
                     proj.Save_Project_File(strFile)
                 Next
                 Assert.True(File.Exists(ASPEN_Util.FixFileName(strFile)))
                 Dim strBackups As String = Path.Combine(Path.GetDirectoryName(ASPEN_Util.FixFileName(strFile)), "RecentSaveFiles")
                 Assert.Equal(5, Directory.GetFiles(strBackups).Length)

                 Dim loaded As New SDSProject()
                 loaded.MPProject = proj.MPProject
                 loaded.LoadProject(strFile, Nothing)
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
    Public Sub OldProjectIsUpgradedOnLoad()
        OnUi(Sub()
                 Dim old As SDSProject = NewProject("Acme", "Old", bOldFormat:=True)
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
                 Assert.Equal(1, reread.RaidGroup.Rows.Count)
             End Sub)
    End Sub

End Class
