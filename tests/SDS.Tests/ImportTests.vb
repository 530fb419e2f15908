' Writes workbooks from the import template in the plug-in folder, runs the importer on an empty
' project, and checks two things: the dialogs it raised, through the host's Seen and Said lists,
' and the rows it wrote. The first scenario fills every sheet and follows each value into its
' table. The second puts text in a volume size and expects a warning, with only the valid volume
' imported.
Imports NPOI.SS.UserModel
Imports Xunit

''' <summary>Job 5: a workbook made from the shipped import template fills a design.</summary>
Public Class ImportTests

    ''' <summary>The template, with rows under each sheet's headers (row 2 on).</summary>
    Private Shared Function Workbook(ByVal sheets As Dictionary(Of String, String()())) As String
        ' The plug-in directory uses backslashes; they are turned into slashes so the template
        ' opens on this platform.
        Dim template As String = Path.Combine(ASPEN_Util.GetPluginDirectory().Replace("\", "/"), "DocumentTemplates", "SDSImportWorkbook_Template.xls")
        Dim book As IWorkbook
        Using f As New FileStream(template, FileMode.Open, FileAccess.Read)
            book = WorkbookFactory.Create(f)
        End Using
        ' Rows start at index 2 and cells at index 1, so the Controller row fills B3 to E3. An
        ' empty string creates no cell, so that cell stays blank rather than holding empty text.
        For Each sheet In sheets
            For r As Integer = 0 To sheet.Value.Length - 1
                Dim row As IRow = book.GetSheet(sheet.Key).CreateRow(2 + r)
                For c As Integer = 0 To sheet.Value(r).Length - 1
                    If sheet.Value(r)(c) <> "" Then row.CreateCell(1 + c).SetCellValue(sheet.Value(r)(c))
                Next
            Next
        Next
        ' Each call writes over the same file in the test's temp folder.
        Dim strFile As String = Path.Combine(TempDir, "import.xls")
        Using f As New FileStream(strFile, FileMode.Create)
            book.Write(f, False)
        End Using
        Return strFile
    End Function

    <Fact>
    Public Sub ImportFillsTheDesign()
        OnUi(Sub()
                 Dim strFile As String = Workbook(New Dictionary(Of String, String()()) From {
                     {"Controller", {New String() {"fas1", "fas2", "FAS3140HA", "8.1"}}},
                     {"Disks", {New String() {"fas1", "450SAS15K", "DS4243", "2", "24"}}},
                     {"Aggregate", {New String() {"fas1", "aggr1", "20", "RAID-DP", "450SAS15K", "16", "5", "", ""}}},
                     {"Flexvol", {New String() {"fas1", "aggr1", "vol1", "500", "GB", "20", "unix", "100", "Volume", "0 2 6@8,12,16,20", "", "", "NAS"}}},
                     {"Qtree", {New String() {"fas1", "vol1", "q1", "unix"}}},
                     {"iGroup", {New String() {"fas1", "ig1", "windows", "FCP", ""}}},
                     {"LUN", {New String() {"fas1", "vol1", "", "lun1", "100", "GB", "windows", "ig1"}}},
                     {"Host", {New String() {"host1", "Windows 2008", "10.1.1.5", "", ""}}},
                     {"HBA", {New String() {"host1", "hba0", "21:00:00:e0:8b:05:05:04"}}}})
                 ' Only dialogs raised after this count are compared; the host answers each one
                 ' with Cancel unless Answers has its title.
                 Dim nSeen As Integer = Seen.Count
                 Dim proj As New SDSProject()
                 Call New ImportExcel(proj.FilerDS).ImportDataFromExcel(strFile)
                 Assert.Equal({"Excel Import Completed"}, Seen.Skip(nSeen))

                 Dim ds As FilerDataSet = proj.FilerDS
                 Assert.Equal({"fas1", "fas2"}, ds.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                 Assert.True(ds.StorageSystem.Single().Clustered)
                 ' The Disks row asks for 2 shelves of 24 disks, so two matching shelf rows are
                 ' expected.
                 Assert.Equal({"DS4243 450SAS15K 24", "DS4243 450SAS15K 24"}, ds.DiskShelf.Select(Function(s) s.ShelfModel & " " & s.DiskType & " " & s.Disks))
                 Dim aggr As FilerDataSet.AggregateRow = ds.Aggregate.Single()
                 Assert.Equal({"aggr1", "fas1", "20"}, {aggr.Name, aggr.FilerRow.Hostname, CStr(aggr.Disks)})
                 ' 20 disks at a raid group size of 16 give two RAID groups.
                 Assert.Equal(2, aggr.GetRaidGroupRows().Length)
                 Dim vol As FilerDataSet.FlexVolRow = ds.FlexVol.Single()
                 ' The sheet's 20 is stored as 0.2, and the schedule string comes back as weekly,
                 ' nightly and hourly counts followed by the hours.
                 Assert.Equal({"vol1", "aggr1", "500", "0.2", "0 2 6@8,12,16,20"}, {vol.Name, vol.AggregateRow.Name, CStr(vol.Size), CStr(vol.SnapReserve), vol.WeeklySnapshots & " " & vol.NightlySnapshots & " " & vol.HourlySnapshots & "@" & vol.HourlySchedule})
                 Assert.Equal("q1", vol.GetQtreeRows().Single().Name)
                 Dim lun As FilerDataSet.LUNRow = ds.LUN.Single()
                 Assert.Equal({"lun1", "100", "ig1"}, {lun.Name, CStr(lun.Size), lun.GetIGroupMappedLUNRows().Single().iGroupRow.Name})
                 Assert.Equal("hba0", ds.Host.Single(Function(h) h.Hostname = "host1").GetHBARows().Single().HBADescription)
             End Sub)
    End Sub

    <Fact>
    Public Sub AVolumeSizeThatIsNoNumberIsAWarning()
        OnUi(Sub()
                 Dim strFile As String = Workbook(New Dictionary(Of String, String()()) From {
                     {"Controller", {New String() {"fas1", "fas2", "FAS3140HA", "8.1"}}},
                     {"Aggregate", {New String() {"fas1", "aggr1", "20", "RAID-DP", "450SAS15K", "16", "5", "", ""}}},
                     {"Flexvol", {New String() {"fas1", "aggr1", "vol1", "500 GB", "GB"}, New String() {"fas1", "aggr1", "vol2", "200", "GB"}}}})
                 Dim nSeen As Integer = Seen.Count
                 Dim proj As New SDSProject()
                 Call New ImportExcel(proj.FilerDS).ImportDataFromExcel(strFile)
                 ' The text size adds a warning dialog after the completion message. Said.Last
                 ' holds that warning's text, which numbers data rows from 1.
                 Assert.Equal({"Excel Import Completed", "Warning(s)"}, Seen.Skip(nSeen))
                 Assert.Contains("Row(1)-> Volume Size 500 GB is not a number", Said.Last())
                 ' The bad row is dropped rather than imported with some default size.
                 Assert.Equal("vol2", proj.FilerDS.FlexVol.Single().Name)
             End Sub)
    End Sub

End Class
