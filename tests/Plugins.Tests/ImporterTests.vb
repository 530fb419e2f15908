' Tests the importer plug-in in two ways. One test drives it through the host's window: it
' searches the repository, picks an ASUP, then saves to My Portfolio and reopens. The other calls
' it directly: parsed sysconfig sections are saved through a faked plug-in context. The window
' test reuses the repository search helper from the advisor tests and reads My Portfolio through
' frmProjects.Instance. ToolContext stands in for the WPF program's context: its Save raises
' SaveState, and the state that handling writes into SerializedPluginState is turned back into a
' portfolio node by MyPortfolioNodeFactory.
Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.plugins.importer
Imports GaldaLor.Synergy.Asup.Parsing
Imports GaldaLor.Synergy.Model.Translation
Imports GaldaLor.Synergy.Plugin.Interfaces
Imports Synergy.AsupFetch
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
                 Dim tree As TreeView = CapacityUpgradeAdvisorTests.SearchRepository(Member(frm, "searchControl"), "filer01")
                 ' Importing the chosen ASUP raises the save prompt, so OK is registered before
                 ' the double-click.
                 Dialogs.Answer("Save to My Portfolio", DialogResult.OK)
                 ' The first ASUP under the first system found is opened by calling the tree's
                 ' double-click handler directly.
                 Invoke(tree, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(tree.Nodes(0).Nodes(0), MouseButtons.Left, 2, 0, 0))
                 Dim shown As TreeView = Member(frm, "resultsTree")
                 ' Flattens two levels of the results tree and prefixes each child with a space,
                 ' so " SYSCONFIG-A" matches a child node; deeper nodes are left out.
                 Dim astrShown As String() = shown.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n.Text}.Concat(n.Nodes.Cast(Of TreeNode)().Select(Function(c) " " & c.Text))).ToArray()
                 Assert.Contains(" SYSCONFIG-A", astrShown)

                 Dim tvProjects As TreeView = Member(frmProjects.Instance, "tvProjects")
                 ' Picks the newest Importer entry, one level below the portfolio's top nodes.
                 tvProjects.SelectedNode = tvProjects.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Last(Function(n) n.Text = "Importer")
                 ' The entry's Tag holds the saved data, written with its full namespace.
                 Dim data As com.galdalor.pelnevan.synergy.pluginAPI.MyPortfolioDataRootNode = tvProjects.SelectedNode.Tag
                 Assert.Equal({"Query: filer01", "Selected System: filer01 (0151700001)", "Selected Asup: AE2024030110001"}, data.UserSelections.Children.Select(Function(c) c.Label))
                 ' Two controller rows: filer01 and the partner loaded alongside it.
                 Assert.Equal(2, data.Model.Tables("Controller").Rows.Count)
                 ClickMenu(frmProjects.Instance, "btnOpen")
                 Dim reopened As ImporterForm = Application.OpenForms.OfType(Of ImporterForm)().Last()
                 Assert.NotSame(frm, reopened)
                 Dim shownAgain As TreeView = Member(reopened, "resultsTree")
                 ' The reopened tree must match the flattened list exactly, order included.
                 Assert.Equal(astrShown, shownAgain.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n.Text}.Concat(n.Nodes.Cast(Of TreeNode)().Select(Function(c) " " & c.Text))))
             End Sub)
    End Sub

    ''' <summary>
    ''' In the WPF program (whose context is faked here) the importer writes the imported system into
    ''' the tool's saved state each time the program asks it to save: source, model, version, both
    ''' controllers and the portable model.
    ''' </summary>
    <Fact>
    Public Sub SaveStateWritesTheImportedSystemToTheToolsState()
        ' A single parser reads both ASUPs, so its portable model holds both controllers.
        Dim parser As New AsupParser()
        For Each n As Integer In {1, 2}
            Dim asup As New AsupContents("AE" & n)
            ' With n = 1 the text gives System ID 0151700001 (filer01) with partner 0151700002
            ' (filer02); with n = 2 the expression 3 - n swaps them, so each controller names the
            ' other as its partner.
            asup.SectionContents("SYSCONFIG-A") = String.Format("GaldaLor Release 7.3.1: Thu Jan  7 00:00:00 PST 2010" & vbLf &
                "System ID: 015170000{0} (filer0{0}); partner ID: 015170000{1} (filer0{1})" & vbLf &
                "System Serial Number: 70000012340{0} (filer0{0})" & vbLf & "slot 0: System Board 2.4 GHz (System Board XVI A1)" & vbLf &
                "        Model Name:         FAS3140" & vbLf, n, 3 - n)
            parser.Parse(asup)
        Next
        Dim context As New ToolContext()
        ' The saver gets the plug-in, the scenario model translated from the parsed data, one
        ' metadata entry and the context; the context is its only link to the Save below.
        Dim saves As New SavesImporterPluginResultsToMyPortfolio(New ImporterPlugin(), parser.PortableModel.TranslateToScenarioModel(), {New AsupMetaData With {.SourceNoun = "ASUP repository", .ShortIdentifier = "AE1", .Comment = "weekly"}}, context)
        ' Nothing is written until the context asks for a save.
        Assert.Null(context.SerializedPluginState)
        context.Save()
        Dim root As MyPortfolioDataRootNode = MyPortfolioNodeFactory.Instance.createNode(context.SerializedPluginState)
        ' Only the Fetched and Comment labels are kept, so other user selections do not affect
        ' this check.
        Assert.Equal({"Fetched From: ASUP repository", "Comment: weekly"}, root.UserSelections.Children.Select(Function(c) c.Label).Where(Function(l) l.StartsWith("Fetched") OrElse l.StartsWith("Comment")))
        Dim astrResults As String() = root.Results.Children.Select(Function(c) c.Label).ToArray()
        Assert.Equal({"Model: FAS3140", "ONTAP Version: 7.3.1"}, astrResults.Take(2))
        ' Either controller's name may appear here, so only the filer0 prefix is checked.
        Assert.Contains(astrResults, Function(l) l.StartsWith("Partner Host Name: filer0"))
        Assert.Equal(2, root.Model.Tables("Controller").Rows.Count)
    End Sub

End Class

''' <summary>
''' A tool's context as the WPF program hands it in (that program does not run under Mono): the saved
''' state and the program's request to save.
''' </summary>
Friend Class ToolContext
    Implements IPluginContext

    ''' <summary>
    ''' Of the members required by the interface, only SerializedPluginState and SaveState are used
    ''' by these tests.
    ''' </summary>
    Public Property SerializedPluginState As String Implements IPluginContext.SerializedPluginState
    Public ReadOnly Property PluginSettings As IMaintainPluginSettings Implements IPluginContext.PluginSettings
    Public ReadOnly Property IsFrameworkInDevelopmentMode As Boolean Implements IPluginContext.IsFrameworkInDevelopmentMode
    Public Event Closing As EventHandler(Of PluginClosingEventArgs) Implements IPluginContext.Closing
    Public Event AddSystems As EventHandler(Of PluginShouldAddSystemsEventArgs) Implements IPluginContext.AddSystems
    Public Event SaveState As EventHandler(Of PluginShouldSaveStateEventArgs) Implements IPluginContext.SaveState
    Public Event PluginSavingStateChanged As EventHandler(Of PluginSavingStateEventArgs) Implements IPluginContext.PluginSavingStateChanged

    ''' <summary>
    ''' Every entitlement check reports False.
    ''' </summary>
    Public Function IsEntitlementValid(ByVal entitlement As String) As Boolean Implements IPluginContext.IsEntitlementValid
        Return False
    End Function

    Public Sub LogMetrics(ByVal pluginMetricSubCode As Integer, ByVal data As String) Implements IPluginContext.LogMetrics
    End Sub

    Public Sub ReportPluginSavingState(ByVal isPluginReadyForSaving As Boolean) Implements IPluginContext.ReportPluginSavingState
    End Sub

    ''' <summary>
    ''' Raises SaveState with new arguments; this is how the test stands in for the program's
    ''' request to save.
    ''' </summary>
    Public Sub Save()
        RaiseEvent SaveState(Me, New PluginShouldSaveStateEventArgs())
    End Sub
End Class
