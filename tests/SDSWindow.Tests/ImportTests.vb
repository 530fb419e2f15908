' Checks the main window's two import paths: the ASUP wizard and ImportExcelFile. The wizard is
' stepped through from a UI-thread timer while its search and parsing run on other threads.
' ImportExcelFile is given a workbook built from the plug-in's shipped template. Handlers
' registered in Answers under a dialog's key act for the user, and each is removed in Finally so
' it cannot answer a later test's dialog. After each import the tests check the FilerDataSet rows,
' the status bar text and the tree nodes built from those rows.
Imports NPOI.SS.UserModel

''' <summary>Job 8: an ASUP accepted in the wizard and an Excel workbook become the design.</summary>

Public Class ImportTests

    <Fact>
    Public Sub AsupFoundInTheRepositoryAndAcceptedBecomesTheDesign()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Imported")
                     ' The wizard downloads and parses on other threads: a timer on the UI thread takes its steps as the screens come.
                     Dim steps As New List(Of String)
                     Answers("ASUP Search") = Sub(f)
                                                  Dim wizard As Control = Find(Of Control)(f, "SDS_AsupSearchControl")
                                                  Dim screen As Func(Of Control) = Function() Find(Of Panel)(wizard, "MainPanel").Controls.Cast(Of Control).SingleOrDefault()
                                                  Dim status As Func(Of String) = Function() Find(Of StatusStrip)(wizard, "statusStrip").Items(1).Text
                                                  Dim nextButton As Button = Find(Of Button)(wizard, "NextButton")
                                                  ' The wizard's screens appear only after background
                                                  ' work, so a 200 ms timer polls for them; its Tick
                                                  ' runs on the UI thread, so wizard controls can be
                                                  ' read and clicked directly.
                                                  Dim tmr As New Timer With {.Interval = 200}
                                                  AddHandler tmr.Tick, Sub()
                                                                           ' Each case returns without adding to steps until
                                                                           ' its screen or status is ready, so the same case is
                                                                           ' simply retried on the next tick.
                                                                           Select Case steps.Count
                                                                               Case 0
                                                                                   All(wizard).OfType(Of RadioButton).First(Function(r) r.Text.StartsWith("Search")).Checked = True
                                                                                   nextButton.PerformClick()
                                                                                   steps.Add("search chosen")
                                                                               Case 1
                                                                                   ' The search screen is ready only once MainPanel
                                                                                   ' holds a control containing a text box; the first
                                                                                   ' text box gets the hostname filer01.
                                                                                   If screen() Is Nothing OrElse Not All(screen()).OfType(Of TextBox).Any() Then Return
                                                                                   All(screen()).OfType(Of TextBox).First().Text = "filer01"
                                                                                   All(screen()).OfType(Of Button).First(Function(b) b.Text = "Search").PerformClick()
                                                                                   steps.Add("searching")
                                                                               Case 2
                                                                                   ' Only the exact "Found some data" status moves on;
                                                                                   ' the first child of the first result node is the
                                                                                   ' item selected for parsing.
                                                                                   If status() <> "Searching complete. Found some data." Then Return
                                                                                   Dim found As TreeView = All(screen()).OfType(Of TreeView).First()
                                                                                   found.SelectedNode = found.Nodes(0).Nodes(0)
                                                                                   nextButton.PerformClick()
                                                                                   steps.Add("parsing")
                                                                               Case 3
                                                                                   ' The case waits for the review control by type name
                                                                                   ' and for a status beginning "Pars"; it records that
                                                                                   ' status (expected "Parsing complete.") and stops
                                                                                   ' the timer before the last Next, so the final click
                                                                                   ' happens once.
                                                                                   If screen() Is Nothing OrElse screen().GetType().Name <> "AsupParsingResultReviewControl" OrElse Not status().StartsWith("Pars") Then Return
                                                                                   steps.Add(status())
                                                                                   tmr.Stop()
                                                                                   nextButton.PerformClick()
                                                                           End Select
                                                                       End Sub
                                                  tmr.Start()
                                              End Sub
                     ' The wizard opens from this click, and the assertion that follows expects
                     ' all four steps to have run by the time the click returns.
                     Menu(window, "ImportAsupToolStripMenuItem").PerformClick()
                     Assert.Equal({"search chosen", "searching", "parsing", "Parsing complete."}, steps)

                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal({"filer01", "filer02"}, ds.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                     ' Every filer that comes from the ASUP is flagged as an existing object
                     ' rather than a new one.
                     Assert.All(ds.Filer, Sub(f) Assert.True(f.ExistingObject))
                     Assert.Equal("ASUP imported", Find(Of Control)(window, "StatusBar_Status").Text)
                     Dim storage As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage")
                     ' The hostnames are read from the children of the storage tree's first root
                     ' node and sorted, so their display order does not matter.
                     Assert.Equal({"filer01", "filer02"}, storage.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text).OrderBy(Function(t) t))
                     ' The parsed data yields two aggregate rows and three volume rows across the
                     ' pair.
                     Assert.Equal({2, 3}, {ds.Aggregate.Count, ds.FlexVol.Count})
                     ' The pair's two shelves, each of fourteen drives the catalogue knows.
                     Assert.Equal({"1 DS14-Mk2-FC 300FC15K 14", "2 DS14-Mk2-FC 300FC15K 14"}, ds.DiskShelf.Select(Function(s) s.ShelfID & " " & s.ShelfModel & " " & s.DiskType & " " & s.Disks).OrderBy(Function(s) s))
                 Finally
                     ' Removing the handler here keeps it from answering a later test's ASUP
                     ' Search dialog, even when an assertion above has failed.
                     Answers.Remove("ASUP Search")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelledWizardLeavesTheDesign()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "NotImported")
                     ' The handler only presses the wizard's Cancel button, so no search or parse
                     ' runs and no rows should be added.
                     Answers("ASUP Search") = Sub(f) Find(Of Button)(Find(Of Control)(f, "SDS_AsupSearchControl"), "CancelButton").PerformClick()
                     Menu(window, "ImportAsupToolStripMenuItem").PerformClick()
                     Assert.Equal(0, Design(window).FilerDS.Filer.Count)
                     ' Only the absence of the success text is checked; whatever else the status
                     ' shows is not asserted.
                     Assert.NotEqual("ASUP imported", Find(Of Control)(window, "StatusBar_Status").Text)
                 Finally
                     Answers.Remove("ASUP Search")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>The shipped import template with rows under each sheet's headers (row 2 on).</summary>
    Private Shared Function Workbook(ByVal sheets As Dictionary(Of String, String()())) As String
        Dim template As String = Path.Combine(ASPEN_Util.GetPluginDirectory().Replace("\", "/"), "DocumentTemplates", "SDSImportWorkbook_Template.xls")
        Dim book As IWorkbook
        Using f As New FileStream(template, FileMode.Open, FileAccess.Read)
            ' The whole template is loaded into memory here, so the input stream can be closed
            ' before any rows are added.
            book = WorkbookFactory.Create(f)
        End Using
        For Each sheet In sheets
            For r As Integer = 0 To sheet.Value.Length - 1
                ' Rows start at zero-based index 2 and cells at column index 1, so the first value
                ' of a sheet's first row lands in B3, and the Controller row's "fas2" lands in C3.
                Dim row As IRow = book.GetSheet(sheet.Key).CreateRow(2 + r)
                For c As Integer = 0 To sheet.Value(r).Length - 1
                    ' An empty string creates no cell at all, leaving that column blank rather
                    ' than holding empty text.
                    If sheet.Value(r)(c) <> "" Then row.CreateCell(1 + c).SetCellValue(sheet.Value(r)(c))
                Next
            Next
        Next
        ' Every call writes over the same import.xls in TempDir; that file name is what the status
        ' bar reports after the import.
        Dim file As String = Path.Combine(TempDir, "import.xls")
        Using f As New FileStream(file, FileMode.Create)
            book.Write(f, False)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub ExcelWorkbookFillsTheOpenDesignAndItsTrees()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "FromExcel")
                     ' One row each for five sheets; the iGroup and Host sheets get none, which is
                     ' what the warning message lists afterwards.
                     Dim file As String = Workbook(New Dictionary(Of String, String()()) From {
                         {"Controller", {New String() {"fas1", "fas2", "FAS3140HA", "8.1"}}},
                         {"Disks", {New String() {"fas1", "450SAS15K", "DS4243", "2", "24"}}},
                         {"Aggregate", {New String() {"fas1", "aggr1", "20", "RAID-DP", "450SAS15K", "16", "5", "", ""}}},
                         {"Flexvol", {New String() {"fas1", "aggr1", "vol1", "500", "GB", "20", "unix", "100", "Volume", "0 2 6@8,12,16,20", "", "", "NAS"}}},
                         {"Qtree", {New String() {"fas1", "vol1", "q1", "unix"}}}})
                     ' Said is emptied first, so Said(0) and Said(1) are the two messages from
                     ' this import alone.
                     Said.Clear()
                     window.ImportExcelFile(file)
                     ' Sheets left empty are reported after the import.
                     Assert.Equal({"Excel Import Completed", "Warning(s)"}, Seen.Skip(Seen.Count - 2))
                     Assert.StartsWith("Import completed in: ", Said(0))
                     ' Splitting on CR and LF with empty entries dropped makes the check
                     ' independent of the line-break style in the warning text.
                     Assert.Equal({"Following rows not imported from the spreadsheet", "No iGroup imported", "No Host imported"}, Said(1).Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries))
                     Assert.Equal("Imported import.xls", Find(Of Control)(window, "StatusBar_Status").Text)
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal({"fas1", "fas2"}, ds.Filer.Select(Function(f) f.Hostname).OrderBy(Function(h) h))
                     Assert.Equal("Acme", Design(window).CustomerName)
                     ' The trees show the imported design.
                     Assert.Equal({"q1"}, StorageNode(window, "fas1", "aggr1", "vol1").Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))
                     Dim shelves As TreeViewAdv = Find(Of TreeViewAdv)(Find(Of Control)(window, "UserControl_DiskShelfTree1"), "TreeViewAdv1")
                     ' The children of every node under the shelf tree's first root are summed,
                     ' and two shelf nodes are expected in all.
                     Assert.Equal(2, shelves.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Sum(Function(n) n.Nodes.Count))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
