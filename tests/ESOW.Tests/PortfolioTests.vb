Imports GaldaLor.eSOW
Imports Xunit

''' <summary>
''' Job 4: a project saved to My Portfolio opens again with the same data on its tabs; the local
''' .csw copy is encrypted and reads back; the project goes to the upload server.
''' </summary>
Public Class PortfolioTests

    <Fact>
    Public Sub SavedProjectReopensFromMyPortfolioKeepsAnEncryptedCopyAndIsUploaded()
        OnUi(Sub()
                 Dim frm As MainForm = OpenEsow()
                 Find(Of TextBox)(frm, "txtCompanyName").Text = "Portfolio Storage"
                 Find(Of TextBox)(frm, "txtProjectName").Text = "Portfolio project"
                 ShowTab(frm, "tbPagePrjDet")
                 Find(Of TextBox)(frm, "txtSowNo").Text = "SOW-77"
                 Pick(Find(Of ComboBox)(frm, "ddServiceRecipientCountry"), "Sylvania")
                 ShowTab(frm, "tbPagePrjNotes")
                 CType(Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdProjectDesc").DataSource, System.Data.DataTable).Rows.Add(Nothing, "Risk", "Access", "Badges needed")
                 ShowTab(frm, "tbPageFinance")
                 Find(Of TextBox)(frm, "txtAntSalesDiscount").Text = "5"
                 ' The contact warnings are passed (Yes), the save goes to the portfolio's top.
                 For Each strOld As String In uploads()
                     File.Delete(strOld)
                 Next
                 Dialogs.Answer(Library.Common.ProjectNameWithoutVersion, DialogResult.Yes)
                 Dialogs.Answer("Save to My Portfolio", DialogResult.OK)
                 CType(Member(frm, "toolStripSpltSave"), ToolStripItem).PerformClick()
                 Dim strCopy As String = Directory.GetFiles(Library.Common.defualtDirectoryPath, "*.csw").Single()
                 Assert.Equal(" Portfolio project.csw", Path.GetFileName(strCopy))
                 Assert.DoesNotContain("Portfolio Storage", File.ReadAllText(strCopy))
                 Assert.Contains("Portfolio Storage", Library.EncryptDecrypt.DecryptFile(strCopy))
                 frm.Close()
                 ' Opened in a new window from My Portfolio.
                 frm = OpenEsow()
                 AnswerWith("Open from My Portfolio", Sub(f)
                                                          Dim tree As TreeView = f.Controls.OfType(Of TreeView)().Single()
                                                          tree.SelectedNode = All(tree.Nodes).First(Function(n) n.Text.Contains("Portfolio project"))
                                                          f.AcceptButton.PerformClick()
                                                      End Sub)
                 CType(Member(frm, "toolStripSpltOpen"), ToolStripItem).PerformClick()
                 Assert.Equal({"Portfolio Storage", "Portfolio project", "SOW-77", "5"}, {"txtCompanyName", "txtProjectName", "txtSowNo", "txtAntSalesDiscount"}.Select(Function(n) Find(Of TextBox)(frm, n).Text))
                 Dim notes As System.Data.DataTable = CType(Find(Of Syncfusion.Windows.Forms.Grid.GridDataBoundGrid)(frm, "grdProjectDesc").DataSource, System.Data.DataTable)
                 Assert.Equal("Badges needed", notes.Rows(0)("project_details"))
                 frm.Close()
             End Sub)
        ' The upload thread hands the project to the stand-in server.
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not uploads().Any(Function(f) File.ReadAllText(f).Contains("Portfolio Storage")) AndAlso waited.ElapsedMilliseconds < 20000
            Threading.Thread.Sleep(200)
        End While
        Assert.Contains(uploads(), Function(f) File.ReadAllText(f).Contains("<ProjectName>Portfolio project</ProjectName>"))
    End Sub

    <Fact>
    Public Sub QueuedUploadIsPostedAtTheNextStartUnderItsOwnName()
        OnUi(Sub()
                 ' An upload that failed went to the queue (PendingFiles); the next start posts it.
                 Using data As New MemoryStream(Text.Encoding.UTF8.GetBytes("<plan>R&amp;D</plan>"))
                     Invoke(New Manager.FilePostingThread(), "AddFileToQueue", data, "C:\Out\R&D plan.v2.xml")
                 End Using
                 OpenEsow().Close()
             End Sub)
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not uploads().Any(Function(f) Path.GetFileName(f) = "R&D plan.v2.xml") AndAlso waited.ElapsedMilliseconds < 20000
            Threading.Thread.Sleep(200)
        End While
        Assert.Equal("<plan>R&amp;D</plan>", File.ReadAllText(uploads().Single(Function(f) Path.GetFileName(f) = "R&D plan.v2.xml")))
    End Sub

    ''' <summary>
    ''' The wait dialog shown while a project opens from My Portfolio: its Cancel button, which its
    ''' message filter lets through, stops the work that polls it.
    ''' </summary>
    <Fact>
    Public Sub CancelOnTheWaitDialogStopsTheOpening()
        OnUi(Sub()
                 Dim owner As New Form()
                 Dim pf As New ShowProgress()
                 Try
                     pf.SetupAndShow(owner, "Please wait while Project Data is loading...")
                     Threading.Thread.Sleep(600)
                     pf.ShowInProgress(0.3)
                     Dim btn As Button = pf.Controls.OfType(Of Button)().Single()
                     Assert.False(pf.PreFilterMessage(Message.Create(btn.Handle, &H201, IntPtr.Zero, IntPtr.Zero)))
                     btn.PerformClick()
                     Assert.Equal("Operation canceled", Assert.Throws(Of Exception)(Sub() pf.ShowInProgress(0.4)).Message)
                 Finally
                     pf.Finish()
                     owner.Dispose()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The files the stand-in upload server has received (stubs/servers/serve.py keeps them in run/uploads).
    ''' </summary>
    Private Function uploads() As String()
        Dim strDir As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(PortfolioTests).Assembly.Location), "../../../../run/uploads"))
        Return If(Directory.Exists(strDir), Directory.GetFiles(strDir), New String() {})
    End Function

    Private Function All(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(All(n.Nodes)))
    End Function

End Class
