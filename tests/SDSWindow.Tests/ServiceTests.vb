''' <summary>Job 6: CIFS shares, NFS exports, controller options, the assessment's applications.</summary>
Public Class ServiceTests

    <Fact>
    Public Sub ShareAndExportOfAVolume()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Shares")
                     AddVolume(window, "fas1", "aggr1", "home", 100)
                     Dim cifs As UserControl_CIFS = ShowEditor(Of UserControl_CIFS)(window, "UserControl_CIFS1")
                     Dim cifsTree As TreeViewAdv = Find(Of TreeViewAdv)(cifs, "TreeViewAdv_CIFS")
                     ' The first child of the first root node is the one that makes the
                     ' controller, checked next, fas1.
                     cifsTree.SelectedNode = cifsTree.Nodes(0).Nodes(0)
                     ' Called directly with no sender; the new share takes its controller from the
                     ' selected node.
                     cifs.add_share_via_menu_handler(Nothing, EventArgs.Empty)
                     Assert.Equal("fas1", cifs.Controller)
                     cifs.Volume = "home"
                     ' No share name, no share.
                     Find(Of Button)(cifs, "Button_Save").PerformClick()
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal(0, ds.CIFSShare.Count)
                     cifs.ShareName = "homes"
                     Find(Of Button)(cifs, "Button_Save").PerformClick()
                     Dim share As FilerDataSet.CIFSShareRow = ds.CIFSShare.Single()
                     ' Columns 12 and 13 are derived: "/vol/" plus the volume gives /vol/home, and
                     ' two backslashes, the controller, a backslash and the share name give
                     ' \\fas1\homes.
                     Assert.Equal({"homes", "/vol/home", "\\fas1\homes"}, {share.Name, CStr(share(12)), CStr(share(13))})
                     ' The share's node sits under the controller node, its text the name and then
                     ' the path in brackets.
                     Assert.Equal("homes - (/vol/home)", cifsTree.Nodes(0).Nodes(0).Nodes(0).Text)
                     ' Saved keeping Everyone/Full Control, then opened and saved again: that ACL is there once.
                     cifsTree.SelectedNode = cifsTree.Nodes(0).Nodes(0).Nodes(0)
                     Invoke(cifs, "TreeViewAdv_CIFS_DoubleClick", cifsTree, EventArgs.Empty)
                     ' Unticking keeps the Everyone/Full Control entry on this save.
                     Find(Of CheckBox)(cifs, "CheckBox_deleteEveryFullControl").Checked = False
                     Find(Of Button)(cifs, "Button_Save").PerformClick()
                     cifsTree.SelectedNode = cifsTree.Nodes(0).Nodes(0).Nodes(0)
                     Invoke(cifs, "TreeViewAdv_CIFS_DoubleClick", cifsTree, EventArgs.Empty)
                     Find(Of Button)(cifs, "Button_Save").PerformClick()
                     ' Each ACL row is read as user or group, a space, then the right, so the
                     ' single-element array allows no second row from the repeated save.
                     Assert.Equal({"Everyone Full Control"}, ds.ACL.Select(Function(a) a.ACLUserGroup & " " & a.ACLRight))

                     Dim nfs As UserControl_NFS = ShowEditor(Of UserControl_NFS)(window, "UserControl_NFS1")
                     nfs.Controller = "fas1"
                     nfs.Volume = "home"
                     nfs.Export = "rw=db1"
                     ' FullPath is built as soon as controller and volume are set, before any
                     ' save.
                     Assert.Equal("/vol/home", nfs.FullPath)
                     Find(Of Button)(nfs, "Button_Save").PerformClick()
                     Dim export As FilerDataSet.NFSExportRow = ds.NFSExport.Single()
                     ' Columns 8 and 9 keep the export options as typed and the path /vol/home.
                     Assert.Equal({"rw=db1", "/vol/home"}, {CStr(export(8)), CStr(export(9))})
                     ' The form is cleared for the next export; the grid lists this one, and deletes it after Yes.
                     Assert.Equal("", nfs.Export)
                     Dim grid As DataGridView = Find(Of DataGridView)(nfs, "DataGridView1")
                     Assert.Equal(1, grid.Rows.Count)
                     grid.Rows(0).Selected = True
                     ' Registered before the delete click so the confirmation is answered Yes;
                     ' removed in Finally.
                     Answers("Delete NFS Export?") = Sub(f) f.DialogResult = DialogResult.Yes
                     Find(Of Button)(nfs, "Button_DeleteExport").PerformClick()
                     Assert.Equal(0, ds.NFSExport.Count)
                 Finally
                     Answers.Remove("Delete NFS Export?")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportOpenedAgainAndSavedWithoutItsQtreeAndPathKeepsNeither()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Exports")
                     AddVolume(window, "fas1", "aggr1", "home", 100)
                     ' The qtree goes in through the storage node's menu, named q1 in the qtree
                     ' editor and saved.
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "home"), "MenuHandler_Add_Qtree")
                     Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor").QtreeName = "q1"
                     Find(Of Button)(Find(Of Control)(window, "UserControl_QtreeEditor"), "Button_Save").PerformClick()
                     Dim nfs As UserControl_NFS = ShowEditor(Of UserControl_NFS)(window, "UserControl_NFS1")
                     nfs.Controller = "fas1"
                     nfs.Volume = "home"
                     nfs.Qtree = "q1"
                     nfs.OtherPath = "data"
                     nfs.Export = "rw=db1"
                     Find(Of Button)(nfs, "Button_Save").PerformClick()
                     Dim export As FilerDataSet.NFSExportRow = Design(window).FilerDS.NFSExport.Single()
                     ' The full path joins the volume path, the qtree and the other path with
                     ' slashes: /vol/home, q1 and data give /vol/home/q1/data.
                     Assert.Equal("/vol/home/q1/data", export.expFullPath)
                     ' Opened from the grid, its qtree and path cleared, saved: the export is the volume's.
                     Dim grid As DataGridView = Find(Of DataGridView)(nfs, "DataGridView1")
                     grid.Rows(0).Selected = True
                     ' Called by name with the grid as sender, loading the selected export into
                     ' the form.
                     Invoke(nfs, "DataGridView1_DoubleClick", grid, EventArgs.Empty)
                     ' The loaded form rebuilds the stored full path.
                     Assert.Equal("/vol/home/q1/data", nfs.FullPath)
                     nfs.Qtree = ""
                     nfs.OtherPath = ""
                     Find(Of Button)(nfs, "Button_Save").PerformClick()
                     ' export still refers to the row fetched before editing, so its path now
                     ' being /vol/home shows the save rewrote that row without the qtree or the
                     ' other path.
                     Assert.Equal("/vol/home", export.expFullPath)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsAreAddedOnceAndCopiedToThePartner()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Options")
                     ' fas2 is fas1's partner through this cluster, which is where the Save below
                     ' copies the ticked option.
                     AddCluster(window, "fas1", "fas2")
                     Dim options As Control = ShowEditor(Of Control)(window, "UserControl_Options1")
                     Dim controllers As ComboBox = Find(Of ComboBox)(options, "ComboBox_Controller")
                     ' FindStringExact gives the index of the item with exactly that text, and
                     ' selecting by index picks the controller as a user would.
                     controllers.SelectedIndex = controllers.FindStringExact("fas1")
                     ' A typed name, then one of the defaults; the typed name again is not added twice.
                     Find(Of TextBox)(options, "txtName").Text = "nfs.tcp.enable"
                     Find(Of Button)(options, "btnAdd").PerformClick()
                     Dim defaults As ComboBox = Find(Of ComboBox)(options, "ComboBox_DefaultOption")
                     ' A default option is picked from its list instead of typed.
                     defaults.SelectedIndex = defaults.FindStringExact("timed.enable")
                     Find(Of Button)(options, "btnAdd").PerformClick()
                     Find(Of TextBox)(options, "txtName").Text = "nfs.tcp.enable"
                     Find(Of Button)(options, "btnAdd").PerformClick()
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' There are two names only: the third add, a repeat of nfs.tcp.enable, made
                     ' no row.
                     Assert.Equal({"nfs.tcp.enable", "timed.enable"}, ds.Options.Select(Function(o) o.Name).OrderBy(Function(n) n))

                     ' A value and the tick copy the option to fas2 on Save.
                     Dim grid As DataGridView = Find(Of DataGridView)(options, "DataGridView1")
                     Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Name").Value) = "nfs.tcp.enable")
                     row.Cells("Value").Value = "on"
                     ' The grid's columns are reached by name, except the tick column at index 0,
                     ' which marks the option for copying.
                     row.Cells(0).Value = True
                     Find(Of Button)(options, "Button_Save").PerformClick()
                     ' fas2's FilerID identifies the options copied onto it.
                     Dim fas2 As Integer = Design(window).helper.GetFilerRowbyHostname("fas2").FilerID
                     ' One row per controller now holds "on": fas1's own and the copy on fas2.
                     Assert.Equal({"on", "on"}, ds.Options.Where(Function(o) o.Name = "nfs.tcp.enable").Select(Function(o) o.Value))
                     ' fas2 has only the ticked option; timed.enable, unticked, stayed on fas1.
                     Assert.Single(ds.Options, Function(o) o.FilerID = fas2)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub ApplicationIsAssessedWithAVolumeDraggedOntoIt()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Assessment")
                     AddVolume(window, "fas1", "aggr1", "oradata", 100)
                     Dim assessment As UserControl_Assessment = ShowEditor(Of UserControl_Assessment)(window, "UserControl_Assessment1")
                     ' A new application form is opened through the menu handler, called directly
                     ' with no sender.
                     assessment.add_app_via_menu_handler(Nothing, EventArgs.Empty)
                     Find(Of TextBox)(assessment, "TextBox_AppName").Text = "Oracle"
                     Find(Of ComboBox)(assessment, "ComboBox_Protocol").SelectedItem = "NFS"
                     ' The unit is picked as GiB but stored as "GB", as the row's Unit check
                     ' shows.
                     Find(Of ComboBox)(assessment, "ComboBox_Unit").SelectedItem = "GiB"
                     Find(Of NumericUpDown)(assessment, "NumericUpDown_Size").Value = 200
                     Find(Of Button)(assessment, "Button1_Save").PerformClick()
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Dim app As FilerDataSet.ApplicationRow = ds.Application.Single()
                     ' StorageReqSize goes through CStr so it can be compared with the other
                     ' fields as strings.
                     Assert.Equal({"Oracle", "NFS", "200", "GB"}, {app.AppName, app.Protocol, CStr(app.StorageReqSize), app.Unit})

                     Dim appTree As TreeViewAdv = Find(Of TreeViewAdv)(assessment, "TreeViewAdv1")
                     Dim volume As TreeNodeAdv = StorageNode(window, "fas1", "aggr1", "oradata")
                     ' The dragged volume is selected in its own tree before the drop onto the
                     ' first application node.
                     volume.TreeView.SelectedNode = volume
                     Assert.Equal(DragDropEffects.Copy, MouseDrop(appTree, appTree.Nodes(0), volume))
                     Dim storage As FilerDataSet.ApplicationStorageRow = ds.ApplicationStorage.Single()
                     Assert.Equal(app.AppID, storage.AppID)
                     ' ContainerID holds the volume's FlexVolID; oradata is the design's only
                     ' volume.
                     Assert.Equal(ds.FlexVol.Single().FlexVolID, storage.ContainerID)
                     ' The application node gains one child for the volume.
                     Assert.Single(appTree.Nodes(0).Nodes)
                     ' The same volume, or its aggregate, is not taken twice.
                     Assert.Equal(DragDropEffects.None, MouseDrop(appTree, appTree.Nodes(0), volume))
                     ' The aggregate holding that volume is refused too.
                     Assert.Equal(DragDropEffects.None, MouseDrop(appTree, appTree.Nodes(0), StorageNode(window, "fas1", "aggr1")))

                     ' With Oracle selected, Delete Application on another application's menu deletes that one.
                     assessment.add_app_via_menu_handler(Nothing, EventArgs.Empty)
                     Find(Of TextBox)(assessment, "TextBox_AppName").Text = "Exchange"
                     Find(Of ComboBox)(assessment, "ComboBox_Protocol").SelectedItem = "NFS"
                     Find(Of ComboBox)(assessment, "ComboBox_Unit").SelectedItem = "GiB"
                     Find(Of NumericUpDown)(assessment, "NumericUpDown_Size").Value = 100
                     Find(Of Button)(assessment, "Button1_Save").PerformClick()
                     ' Oracle is the selected node, but the right-click on Exchange decides what
                     ' Delete Application removes.
                     appTree.SelectedNode = appTree.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Oracle"))
                     RightClick(appTree, appTree.Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Exchange")), "Delete Application")
                     Assert.Equal({"Oracle"}, ds.Application.Select(Function(a) a.AppName))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
