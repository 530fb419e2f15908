''' <summary>Job 2: a customer and project are added, saved, and reopened from the library and from a recent save.</summary>
Public Class ProjectTests

    <Fact>
    Public Sub ProjectReopensFromTheLibraryAndFromARecentSave()
        OnUi(Sub()
                 Answers("Customer - Project Information") = Sub(f)
                                                                 Find(Of TextBox)(f, "txtProjectName").Text = "Tower"
                                                                 Find(Of Button)(f, "btnSave").PerformClick()
                                                             End Sub
                 Dim window As frmMain = StartWindow()
                 Try
                     window.NewProject("Acme")
                     Assert.Equal("Tower", Design(window).ProjectName)
                     Dim folder As String = Path.Combine(TempDir, "ASPEN", "Acme", "Tower")
                     Assert.True(File.Exists(Path.Combine(folder, "Acme_Tower.ads")))
                     ' Saves are kept to the second: the first one goes to RecentSaveFiles.
                     Threading.Thread.Sleep(1100)
                     Design(window).FilerDS.Project(0).EngagementSummary = "two controllers"
                     window.SaveProject()
                     window.CloseProject()
                     Assert.Equal(0, Design(window).FilerDS.Project.Rows.Count)

                     Dim library As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Projects")
                     Dim customer As TreeNodeAdv = library.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "Acme")
                     library.SelectedNode = customer.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "Tower")
                     Invoke(library, "OnDoubleClick", EventArgs.Empty)
                     Assert.Equal("two controllers", Design(window).FilerDS.Project(0).EngagementSummary)

                     ' Opening saves the project again, which adds a second backup once the clock has passed
                     ' into the next second: the oldest backup is the one SaveProject made.
                     Dim recent As String = Directory.GetFiles(Path.Combine(folder, "RecentSaveFiles")).OrderBy(Function(f) File.GetLastWriteTime(f)).First()
                     Invoke(Find(Of Control)(window, "UserControl_ProjectTree1"), "Project_Open", New MenuItem() With {.Tag = recent}, EventArgs.Empty)
                     Assert.Equal("", Design(window).FilerDS.Project(0).EngagementSummary)
                     Assert.Equal("Acme", Design(window).CustomerName)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
