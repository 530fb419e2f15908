Imports com.galdalor.pelnevan.synergy.framework
Imports GaldaLor.Synergy.QuickPlatformSelector
Imports ICreate.Controls.Bars
Imports Xunit

Public Class QuickPlatformSelectorTests

    ''' <summary>
    ''' The host finds the Quick Platform Selector beside the other plug-ins (its WPF window does not
    ''' open under Mono): the Home page's first tile and the Capacity Modeling panel carry it.
    ''' </summary>
    <Fact>
    Public Sub HostFindsTheQuickPlatformSelectorBesideTheOtherPlugins()
        OnUi(Sub()
                 Dim main As frmMainSynergy = OpenMainWindow()
                 ClickMenu(main, "TipsToolStripMenuItem")
                 Dim home As frmTips = Application.OpenForms.OfType(Of frmTips)().Last()
                 Assert.IsType(Of QuickPlatformSelectorPlugin)(CType(Member(home, "PluginCommandLink1"), Control).Tag)
                 home.Close()
                 Dim cgpnl As Control = Member(Member(main, "frmCommandBarPane"), "cgpnlModeling")
                 Assert.Contains("Quick Platform Selector", cgpnl.Controls.OfType(Of CommandLink)().Select(Function(c) c.Text))
             End Sub)
    End Sub

End Class
