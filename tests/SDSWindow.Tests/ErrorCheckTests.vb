''' <summary>Job 7: the design check lists the design's errors and warnings; a double-click opens the object.</summary>
Public Class ErrorCheckTests

    Private Shared Function Rows(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Type").Value) & ": " & CStr(r.Cells(2).Value)).ToArray()
    End Function

    <Fact>
    Public Sub CheckListsTheDesignsProblemsAndADoubleClickOpensTheObject()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Checks")
                     AddVolume(window, "fas1", "aggr1", "vol1", 2600)
                     AddIgroup(window, "fas1", "dbgroup")
                     AddIgroup(window, "fas1", "spare")
                     AddLun(window, "fas1", "aggr1", "vol1", "lun1", 100, "dbgroup")

                     ' With no saved options the warning level is its default, 80%: aggr1, under it, is not listed.
                     Menu(window, "ErrorCheckToolStripMenuItem").PerformClick()
                     Dim check As frmErrorWarning = Application.OpenForms.OfType(Of frmErrorWarning).Single()
                     Dim grid As DataGridView = Find(Of DataGridView)(check, "DataGridView1")
                     Assert.Equal({"iGroups: iGroup dbgroup contains no initiators", "iGroups: iGroup spare contains no initiators"}, Rows(grid))

                     ' Filled over it, it is. Errors first: an empty igroup is an error once a LUN is mapped to it, else a warning.
                     AddVolume(window, "fas1", "aggr1", "vol2", 2600)
                     Menu(window, "ErrorCheckToolStripMenuItem").PerformClick()
                     Assert.Equal({"iGroups: iGroup dbgroup contains no initiators",
                                   "Aggregate: Aggregate aggr1 80+% full.",
                                   "iGroups: iGroup spare contains no initiators"}, Rows(grid))
                     Assert.Equal({"Warning", "Error", "Warning"}, Design(window).ErrDS.List.Select(Function(r) r.ErrorWarning))
                     Assert.Equal("1 errors, 2 warnings", Find(Of Control)(window, "StatusBar_Status").Text)

                     ' The Warnings button hides the warnings, and shows them again.
                     Field(Of ButtonAdv)(check, "ButtonAdv_Warnings").PerformClick()
                     Assert.Equal({"iGroups: iGroup dbgroup contains no initiators"}, Rows(grid))
                     Field(Of ButtonAdv)(check, "ButtonAdv_Warnings").PerformClick()
                     Assert.Equal(3, grid.Rows.Count)

                     ' A double-click opens the aggregate, or the igroup, in its editor.
                     Invoke(check, "DataGridView1_CellContentDoubleClick", grid, New DataGridViewCellEventArgs(2, 1))
                     Dim aggregates As UserControl_Aggregates = Find(Of UserControl_Aggregates)(window, "UserControl_Aggregates1")
                     Assert.Same(aggregates.Parent, Find(Of TabControlAdv)(window, "TabControlAdv_Editors").SelectedTab)
                     Assert.Equal({"aggr1", "fas1"}, {aggregates.AggregateName, aggregates.Controller})
                     Invoke(check, "DataGridView1_CellContentDoubleClick", grid, New DataGridViewCellEventArgs(2, 0))
                     Dim igroups As UserControl_iGroups = Find(Of UserControl_iGroups)(window, "UserControl_iGroups1")
                     Assert.Same(igroups.Parent, Find(Of TabControlAdv)(window, "TabControlAdv_Editors").SelectedTab)
                     Assert.Equal("dbgroup", igroups.iGroupName)

                     ' Refresh checks the changed design again.
                     Dim groupTree As TreeViewAdv = Find(Of TreeViewAdv)(igroups, "TreeViewAdv_iGroups")
                     groupTree.SelectedNode = groupTree.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "spare")
                     igroups.rm_igroup_via_menu_handler(Nothing, EventArgs.Empty)
                     Find(Of Button)(check, "Button_Refresh").PerformClick()
                     Assert.Equal(2, grid.Rows.Count)
                 Finally
                     For Each f As frmErrorWarning In Application.OpenForms.OfType(Of frmErrorWarning).ToArray()
                         f.Close()
                     Next
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
