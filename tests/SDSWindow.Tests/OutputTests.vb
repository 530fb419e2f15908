' Builds one storage design per test, runs an entry of the Output menu on it and checks the files
' that entry writes under the ASPEN folder of TempDir. BuildDesign makes the design, RunOutput
' clicks the menu item by its text, and OutputDir names the file to read. The CLI output is read
' as plain lines, Visio as XML shapes, Word as Open XML text and the questionnaire as an NPOI
' workbook. Dialogs opened on the way are answered by handlers put into Answers under the dialog's
' title. Each test removes its handlers and closes the window in Finally, so no state passes to
' the next test.
Imports System.Xml.Linq

''' <summary>Job 9: the Output menu runs the output plug-ins on the open design.</summary>
Public Class OutputTests

    Private Shared Function OutputDir(ByVal ParamArray parts As String()) As String
        ' Joins TempDir, the ASPEN folder and each part in order, so OutputDir("Acme", "Outputs",
        ' "CLI", "fas1_cmds.txt") gives TempDir\ASPEN\Acme\Outputs\CLI\fas1_cmds.txt, with
        ' customer and project as the first two levels.
        Return Path.Combine({Path.Combine(TempDir, "ASPEN")}.Concat(parts).ToArray())
    End Function

    Private Shared Sub RunOutput(ByVal window As frmMain, ByVal name As String)
        ' Single throws when no entry, or more than one, of the Output drop-down has exactly that
        ' text, so a renamed menu item fails the test here.
        Menu(window, "OutputToolStripMenuItem").DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = name).PerformClick()
    End Sub

    ''' <summary>The design of jobs 5 to 10 with a volume and a LUN.</summary>
    Private Shared Sub BuildDesign(ByVal window As frmMain, ByVal project As String)
        ' The assertions below depend on these values: vol1 of 500 on fas1 becomes "vol create
        ' vol1 aggr1 500g", and lun1 of 100 inside it a "lun create -s 100g" line ending in
        ' /vol/vol1/lun1.
        BuildPair(window, project)
        AddVolume(window, "fas1", "aggr1", "vol1", 500)
        AddLun(window, "fas1", "aggr1", "vol1", "lun1", 100)
    End Sub

    <Fact>
    Public Sub CliAndVisioOutputsWriteTheDesign()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildDesign(window, "Outputs")
                     RunOutput(window, "CLI Output")
                     Assert.Equal("CLI Output done", Find(Of Control)(window, "StatusBar_Status").Text)
                     Dim commands As String() = File.ReadAllLines(OutputDir("Acme", "Outputs", "CLI", "fas1_cmds.txt"))
                     Assert.Contains("vol create vol1 aggr1 500g", commands)
                     Assert.Contains(commands, Function(l) l.StartsWith("aggr create aggr1 "))
                     Assert.Contains(commands, Function(l) l.StartsWith("lun create -s 100g ") AndAlso l.EndsWith("/vol/vol1/lun1"))
                     ' vol1 lives only on fas1, so the partner's command file must exist but
                     ' create no volume.
                     Assert.DoesNotContain(File.ReadAllLines(OutputDir("Acme", "Outputs", "CLI", "fas2_cmds.txt")), Function(l) l.StartsWith("vol create"))

                     RunOutput(window, "Visio Output")
                     Dim drawing As XDocument = XDocument.Load(OutputDir("Acme", "Outputs", "Visio", "Acme_Outputs.vsd"))
                     ' The XML axis finds Shape elements at any depth, @master reads the attribute
                     ' and <Text>.Value the first Text child's content, giving strings such as
                     ' "42U Cabinet: Cabinet 1".
                     Dim shapes As String() = drawing...<Shape>.Select(Function(s) s.@master & ": " & s.<Text>.Value).ToArray()
                     Assert.Contains("42U Cabinet: Cabinet 1", shapes)
                     Assert.Contains("FAS3140: Hostname: fas1/fas2", shapes)
                     Assert.Equal(2, shapes.Count(Function(s) s.StartsWith("DS4243: ")))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub WordOutputMergesTheChosenModules()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildDesign(window, "Report")
                     ' The handler runs inside the dialog's message loop, where an exception would
                     ' not reach this test, so it is stored here and rethrown after RunOutput
                     ' returns.
                     Dim err As Exception = Nothing
                     ' The dialog's work runs once the dialog timer has returned, so dialogs it opens are answered too.
                     Answers("Choose Document Modules") = Sub(f) f.BeginInvoke(Sub()
                                                                                   InProgramFolder()
                                                                                   Try
                                                                                       Dim left As TreeViewAdv = All(f).OfType(Of TreeViewAdv).Single(Function(t) t.Name = "TreeViewAdv1")
                                                                                       For Each moduleName As String In {"RDS_Title_Page", "Controllers", "Volumes", "RDS_Last_Page"}
                                                                                           Dim flat As Func(Of TreeNodeAdvCollection, IEnumerable(Of TreeNodeAdv)) = Nothing
                                                                                           ' The local is declared first and assigned
                                                                                           ' afterwards so the lambda can call itself; it lists
                                                                                           ' each node followed by all its descendants, letting
                                                                                           ' Single find a module at any depth.
                                                                                           flat = Function(nodes) nodes.Cast(Of TreeNodeAdv).SelectMany(Function(n) {n}.Concat(flat(n.Nodes)))
                                                                                           left.SelectedNode = flat(left.Nodes).Single(Function(n) n.Text = moduleName)
                                                                                           ' The modules are picked in the array's order, each
                                                                                           ' selected and then double-clicked in the left tree.
                                                                                           Invoke(left, "OnDoubleClick", EventArgs.Empty)
                                                                                       Next
                                                                                       All(f).OfType(Of Button).Single(Function(b) b.Name = "Button_Generate").PerformClick()
                                                                                   Catch ex As Exception
                                                                                       err = ex
                                                                                   Finally
                                                                                       ' Set in Finally so the modal dialog closes even
                                                                                       ' when a lookup throws, letting RunOutput return
                                                                                       ' instead of waiting on an open dialog.
                                                                                       f.DialogResult = DialogResult.Cancel
                                                                                   End Try
                                                                               End Sub)
                     RunOutput(window, "Word Output")
                     Assert.StartsWith("The Word Document Output has completed.", Said.Last())
                     ' ExceptionDispatchInfo rethrows the stored exception with its original stack
                     ' trace.
                     If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
                     Dim report As String = OutputDir("Acme", "Report", "Word Doc", "RDSPlus_Doc.doc")
                     Assert.True(File.Exists(report))
                     ' The .doc file is opened as an Open XML package, read-only because the
                     ' second argument is False.
                     Using doc As DocumentFormat.OpenXml.Packaging.WordprocessingDocument = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(report, False)
                         ' InnerText joins the text of every run with no separators, which is why
                         ' the expected strings below run cell values together.
                         Dim text As String = doc.MainDocumentPart.Document.Body.InnerText
                         ' The chosen modules' tables, rows of the design: the controllers, then the volumes.
                         Assert.Contains("fas1FAS3140HA8.1fas21fas2FAS3140HA8.1fas11", text)
                         Assert.Contains("fas1aggr1vol1500 GB", text)
                         ' Field instruction text is part of InnerText, so the project name
                         ' follows a field's MERGEFORMAT switch.
                         Assert.Contains("MERGEFORMAT Report", text)
                     End Using
                 Finally
                     ' Removed so the handler cannot answer a dialog with the same title in a
                     ' later test.
                     Answers.Remove("Choose Document Modules")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub QuestionnaireIsGeneratedForTheDesign()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildDesign(window, "Questions")
                     Answers("RDS+ Questionnaire Options") = Sub(f) f.DialogResult = DialogResult.OK
                     ' The start dialog's work is posted with BeginInvoke so Button1 is clicked
                     ' once the dialog is running, after which OK closes it.
                     Answers("RDS+ Start") = Sub(f) f.BeginInvoke(Sub()
                                                                      InProgramFolder()
                                                                      CType(All(f).Single(Function(c) c.Name = "Button1"), Button).PerformClick()
                                                                      f.DialogResult = DialogResult.OK
                                                                  End Sub)
                     RunOutput(window, "RDS+ Questionnaire")
                     Dim questionnaire As String = OutputDir("Acme", "Questions", "RDS_Questionnaire", "Acme_Questions_Questionnaire.xls")
                     Assert.True(File.Exists(questionnaire))
                     Using s As New FileStream(questionnaire, FileMode.Open, FileAccess.Read)
                         ' GetSheet returns Nothing for a missing sheet, so this checks that the
                         ' written workbook has a "Site Info" sheet.
                         Assert.NotNull(NPOI.SS.UserModel.WorkbookFactory.Create(s).GetSheet("Site Info"))
                     End Using
                     Assert.Equal("RDS+ Questionnaire done", Find(Of Control)(window, "StatusBar_Status").Text)
                 Finally
                     Answers.Remove("RDS+ Questionnaire Options")
                     Answers.Remove("RDS+ Start")
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
