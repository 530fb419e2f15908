Imports com.galdalor.pelnevan.synergy.bootstrap
Imports com.galdalor.pelnevan.synergy.commonForms
Imports com.galdalor.pelnevan.synergy.framework
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports ICreate.Controls.Bars
Imports Xunit

Public Class MainWindowTests

    ''' <summary>
    ''' Behind the licence gate the main window starts each plug-in the manager finds, gives it a
    ''' command-bar link and a menu item, and opens its form as a tab.
    ''' </summary>
    <Fact>
    Public Sub MainWindowStartsPluginsAndOpensTheirFormAsTab()
        OnUi(Sub()
                 Dim frm As frmMainSynergy = OpenMainWindow()
                 Assert.Same(SynergyPluginOwner.getInstance(), TestPlugin.Owner)
                 Dim cmdBar As Form = Member(frm, "frmCommandBarPane")
                 Assert.True(cmdBar.Visible)
                 Dim cgpnl As Control = Member(cmdBar, "cgpnlPlanning")
                 Assert.Contains(cgpnl.Controls.OfType(Of CommandLink)(), Function(c) c.Text = "Test Plugin")
                 Dim mnuPlanning As ToolStripMenuItem = Member(frm, "PlanningToolStripMenuItem")
                 Dim item As ToolStripItem = mnuPlanning.DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Test Plugin")
                 Dim before As TestPluginForm() = Application.OpenForms.OfType(Of TestPluginForm)().ToArray()
                 item.PerformClick()
                 Dim tab As TestPluginForm = Application.OpenForms.OfType(Of TestPluginForm)().Except(before).Single()
                 Assert.Same(frm.Controls.OfType(Of WeifenLuo.WinFormsUI.Docking.DockPanel)().Single(), tab.DockPanel)
                 Assert.Equal(WeifenLuo.WinFormsUI.Docking.DockState.Document, tab.DockState)
                 tab.Close()
             End Sub)
    End Sub

    ''' <summary>
    ''' Help and Tools windows: Home, Message of the Day, About, the web pages and the update check.
    ''' </summary>
    <Fact>
    Public Sub HelpWindowsOpenWithTheirContentAndUpdateCheckGoesOn()
        OnUi(Sub()
                 Dim frm As frmMainSynergy = OpenMainWindow()

                 ' Home: its tiles launch the plug-ins found by id (here the test plug-in on the first).
                 ClickMenu(frm, "TipsToolStripMenuItem")
                 Dim home As frmTips = Application.OpenForms.OfType(Of frmTips)().Last()
                 Dim link1 As CommandLink = Member(home, "PluginCommandLink1")
                 Assert.IsType(Of TestPlugin)(link1.Tag)
                 Assert.Null(CType(Member(home, "PluginCommandLink2"), Control).Tag)
                 Dim nTabs As Integer = Application.OpenForms.OfType(Of TestPluginForm)().Count()
                 link1.PerformClick()
                 Assert.True(home.IsDisposed)
                 Assert.Equal(nTabs + 1, Application.OpenForms.OfType(Of TestPluginForm)().Count())

                 ' Message of the Day: the stand-in's feed holds one optional message, read and logged.
                 Dim strInstructions As String = Nothing
                 Dialogs.Answers("Message Of The Day") = Sub(f)
                                                             strInstructions = f.Controls.Find("lblInstructions", True)(0).Text
                                                             f.DialogResult = DialogResult.Cancel
                                                         End Sub
                 ClickMenu(frm, "MessageOfTheDayToolStripMenuItem")
                 Assert.NotEqual("No messages are available.", strInstructions)
                 Assert.Equal({"301", "0", "1"}, MetricRecords().Last().Skip(2))

                 ' A feed named on the command line (-motd.xml=) is read from the path as given, capitals and all.
                 Dim strFeed As String = Path.Combine(TempDir, "Motd.xml")
                 File.WriteAllText(strFeed, "<MessageOfTheDay><Message><ID>2</ID><URL>http://motd.synergy.example/motd/1.html</URL><MustAcknowledge>No</MustAcknowledge></Message></MessageOfTheDay>")
                 Invoke(LoaderObject("SynergyController"), "OnStartupNextInstance", New ApplicationServices.StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({"-motd.xml=" & strFeed}), False))
                 ClickMenu(frm, "MessageOfTheDayToolStripMenuItem")
                 frm.motdXml = Nothing
                 Assert.Equal({"301", "0", "2"}, MetricRecords().Last().Skip(2))

                 Dim strVersion As String = Nothing
                 Dialogs.Answers("About GaldaLor Synergy") = Sub(f)
                                                                 strVersion = f.Controls.Find("lblFrameworkVersion", True)(0).Text
                                                                 f.DialogResult = DialogResult.OK
                                                             End Sub
                 ClickMenu(frm, "AboutSynergyToolStripMenuItem")
                 Assert.Equal("Framework Version " & AssemblyUtil.Instance.getSynergyFrameworkVersion().ToString(), strVersion)

                 ' News, Technical Support and FAQ (its menu item is disabled by design) show stand-in
                 ' pages; Mono's WebBrowser draws nothing, so the page is fetched from the address.
                 ClickMenu(frm, "NewsToolStripMenuItem")
                 ClickMenu(frm, "TechnicalSupportToolStripMenuItem")
                 frm.ShowForm(New frmFAQ)
                 Dim pages As frmWebBrowser() = Application.OpenForms.OfType(Of frmWebBrowser)().ToArray()
                 Assert.Equal({"FAQ", "News", "Technical Support"}, pages.Select(Function(f) f.Text).Distinct().OrderBy(Function(s) s))
                 For Each page As frmWebBrowser In pages
                     Using wc As New Net.WebClient
                         Assert.Contains("<title>", wc.DownloadString(page.getHomePageURL()))
                     End Using
                 Next

                 ' Tools, Check for Updates: its dialog runs the check and closes itself (often before the dialog
                 ' timer sees it, so it is left alone); the stand-in names nothing newer, so the check says go on.
                 Dialogs.Answers("Checking for Updates") = Sub(f) Return
                 ClickMenu(frm, "CheckForUpdatesToolStripMenuItem")
                 Assert.True(UpdateUtil.Instance.checkForSoftwareUpdates(Nothing, True, False, False))
             End Sub)
    End Sub
End Class
