' Fills a new project's company, project name, SOW number and recipient country on MainForm
' through the Host helpers, ticks two reports on the Output tab and presses Generate. The Dialogs
' timer answers each modal window raised meanwhile, and the reports list window is read in a
' callback before it is closed. The file names and contents from that list are then checked.
Imports GaldaLor.eSOW
Imports Xunit

''' <summary>
''' Job 6: the Output tab generates the reports chosen, from the saved project, and lists them.
''' </summary>
Public Class OutputTests

    <Fact>
    Public Sub OutputTabGeneratesTheChosenReportsAndListsThem()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtCompanyName").Text = "Report Storage"
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Report project"
                 ShowTab(frm, "tbPagePrjDet")
                 Find(Of TextBox)(frm, "txtSowNo").Text = "SOW-12"
                 Pick(Find(Of ComboBox)(frm, "ddServiceRecipientCountry"), "Sylvania")
                 ShowTab(frm, "tbPageOutput")
                 Find(Of CheckBox)(frm, "chkStatementOfWork").Checked = True
                 Find(Of CheckBox)(frm, "chkFinancialSummary").Checked = True
                 Dim listed As String() = Nothing
                 ' A dialog titled with the bare project name is answered Yes; with no entry the
                 ' Dialogs timer would answer Cancel.
                 Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.Yes)
                 ' The title starts with a space and must match f.Text exactly, since Answers is
                 ' keyed by title.
                 AnswerWith(" " & Library.Common.ProjectNameWithoutVersion & " - Reports",
                            Sub(f)
                                ' Runs on a timer tick inside the modal loop, so listed is filled
                                ' before PerformClick returns.
                                listed = Find(Of DataGridView)(f, "dataGridView1").Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("Reports").Value)).ToArray()
                                f.Close()
                            End Sub)
                 Find(Of Button)(frm, "btnGenerate").PerformClick()
                 ' Order counts: for example "…/Report project - Financial Summary.ext" reduces to
                 ' "Financial Summary", which must come second.
                 Assert.Equal({"Statement of Work", "Financial Summary"}, listed.Select(Function(f) Path.GetFileNameWithoutExtension(f).Replace("Report project - ", "")))
                 Dim sow As New Xml.XmlDocument
                 ' Load throws unless the first listed file is well-formed XML.
                 sow.Load(listed(0))
                 Assert.Contains("SOW #: SOW-12", sow.InnerText)
                 Assert.Contains("master services agreement", sow.InnerText)
                 Assert.Contains("Report project", File.ReadAllText(listed(1)))
                 frm.Close()
             End Sub)
    End Sub

End Class
