Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.plugins.importer
Imports Xunit

Public Class ImporterTests

    ''' <summary>
    ''' File > Importer opens the repository search; filer01's ASUP, chosen, is loaded with its
    ''' partner's, parsed (both controllers) and copied to My Portfolio, and reopens from there with
    ''' the same sections.
    ''' </summary>
    <Fact>
    Public Sub ImporterCopiesAnAsupToMyPortfolioAndReopensIt()
        OnUi(Sub()
                 Dim main As frmMainSynergy = OpenMainWindow()
                 ClickMenu(main, "ImporterToolStripMenuItem")
                 Dim frm As ImporterForm = Application.OpenForms.OfType(Of ImporterForm)().Last()
                 Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.Document, frm.DockState)
                 Dim search As Control = Member(frm, "searchControl")
                 CType(Member(search, "queryBox"), TextBox).Text = "filer01"
                 CType(Member(search, "searchButton"), Button).PerformClick()
                 Dim tree As TreeView = Member(search, "resultsTree")
                 Dim until As Date = Now.AddSeconds(30)
                 While tree.Nodes.Count = 0 AndAlso Now < until
                     Application.DoEvents()
                 End While
                 Dialogs.Answer("Save to My Portfolio", DialogResult.OK)
                 Invoke(tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0).Nodes(0), MouseButtons.Left, 2, 0, 0))
                 Dim shown As TreeView = Member(frm, "resultsTree")
                 Dim astrShown As String() = shown.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n.Text}.Concat(n.Nodes.Cast(Of TreeNode)().Select(Function(c) " " & c.Text))).ToArray()
                 Assert.Contains(" SYSCONFIG-A", astrShown)

                 Dim tvProjects As TreeView = Member(frmProjects.Instance, "tvProjects")
                 tvProjects.SelectedNode = tvProjects.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Last(Function(n) n.Text = "Importer")
                 Dim data As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode = tvProjects.SelectedNode.Tag
                 Assert.Equal({"Query: filer01", "Selected System: filer01 (0151700001)", "Selected Asup: AE2024030110001"}, data.UserSelections.Children.Select(Function(c) c.Label))
                 Assert.Equal(2, data.Model.Tables("Controller").Rows.Count)
                 ClickMenu(frmProjects.Instance, "btnOpen")
                 Dim reopened As ImporterForm = Application.OpenForms.OfType(Of ImporterForm)().Last()
                 Assert.NotSame(frm, reopened)
                 Dim shownAgain As TreeView = Member(reopened, "resultsTree")
                 Assert.Equal(astrShown, shownAgain.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n.Text}.Concat(n.Nodes.Cast(Of TreeNode)().Select(Function(c) " " & c.Text))))
             End Sub)
    End Sub

End Class
