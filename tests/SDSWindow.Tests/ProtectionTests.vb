''' <summary>Job 6: SnapMirror and SnapVault by dragging volumes in the storage tree, OSSV from a host.</summary>
Public Class ProtectionTests

    <Fact>
    Public Sub VolumeShiftDraggedOntoAnAggregateIsMirroredAndAltDraggedOntoAVolumeIsVaultedWithThePostfixesOfTheOptions()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Protection")
                     ' aggr1 on fas1 comes with the pair; aggr2 on fas2 is the target of the drags
                     ' below.
                     AddAggregate(window, "fas2", "aggr2", 16)
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     AddVolume(window, "fas2", "aggr2", "vault", 50)
                     Dim ds As FilerDataSet = Design(window).FilerDS

                     ' Shift onto an aggregate: a copy of the volume there, the SnapMirror destination.
                     Assert.Equal(DragDropEffects.Copy, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2"), 4))
                     ' DragNode's last argument is the drag's key-state mask: 4 is the Shift bit,
                     ' 32 the Alt bit and 0 no key. Single requires the Shift drop above to have
                     ' made exactly one SnapMirror row.
                     Dim mirror As FilerDataSet.SnapMirrorRow = ds.SnapMirror.Single()
                     Dim source As FilerDataSet.FlexVolRow = ds.FlexVol.FindByFlexVolID(mirror.SrcVolumeID)
                     Dim destination As FilerDataSet.FlexVolRow = ds.FlexVol.FindByFlexVolID(mirror.DestVolumeID)
                     Assert.Equal({"fas1", "aggr1", "vol1"}, {source.FilerRow.Hostname, source.AggregateRow.Name, source.Name})
                     ' The destination copies the source's name and its size of 100 but sits on
                     ' fas2's aggr2; Size goes through CStr to fit the string array.
                     Assert.Equal({"fas2", "aggr2", "vol1", "100"}, {destination.FilerRow.Hostname, destination.AggregateRow.Name, destination.Name, CStr(destination.Size)})
                     ' The new destination volume's node is left selected in the storage tree.
                     Assert.Same(StorageNode(window, "fas2", "aggr2", "vol1"), Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage").SelectedNode)

                     ' Alt onto a volume: a qtree named after the source there, the SnapVault destination.
                     Assert.Equal(DragDropEffects.Copy, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2", "vault"), 32))
                     Dim vault As FilerDataSet.SnapVaultRow = ds.SnapVault.Single()
                     ' Both IDs are converted with CLng so the two arrays hold the same element
                     ' type; source is the fas1 volume found above.
                     Assert.Equal({source.FlexVolID, ds.FlexVol.Single(Function(v) v.Name = "vault").FlexVolID}, {CLng(vault.SrcVolumeID), CLng(vault.DestVolumeID)})
                     Assert.Equal("vol1", vault.DestQtree)
                     ' The qtree appears in the tree as the vault volume's only child.
                     Assert.Equal({"vol1"}, StorageNode(window, "fas2", "aggr2", "vault").Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))

                     ' The same drags onto the other kind of node are refused.
                     Assert.Equal(DragDropEffects.None, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2", "vault"), 4))
                     ' Alt onto an aggregate is refused just as Shift onto a volume was; the
                     ' counts below show that neither refused drop left a row.
                     Assert.Equal(DragDropEffects.None, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2"), 32))
                     Assert.Equal(1, ds.SnapMirror.Count)
                     Assert.Equal(1, ds.SnapVault.Count)

                     ' With the options' postfixes, the destinations are named after the source and the postfix.
                     SDS_Globals.ASPEN_Settings("OptionSnapMirrorPostfix") = "mirror"
                     ' These are shared settings, so Finally resets both to empty and later tests
                     ' see no postfix.
                     SDS_Globals.ASPEN_Settings("OptionSnapVaultPostfix") = "sv"
                     DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2"), 4)
                     DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2", "vault"), 32)
                     ' With a postfix the name becomes source, underscore, postfix: vol1 and
                     ' "mirror" give vol1_mirror beside the first copy vol1, and vault stays.
                     Assert.Equal({"vault", "vol1", "vol1_mirror"}, Texts(StorageNode(window, "fas2", "aggr2").Nodes).OrderBy(Function(t) t))
                     ' The first vault's qtree keeps the plain name; the second, made with "sv",
                     ' is vol1_sv.
                     Assert.Equal({"vol1", "vol1_sv"}, ds.SnapVault.Select(Function(v) v.DestQtree).OrderBy(Function(t) t))
                 Finally
                     SDS_Globals.ASPEN_Settings("OptionSnapMirrorPostfix") = ""
                     SDS_Globals.ASPEN_Settings("OptionSnapVaultPostfix") = ""
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub SnapMirrorEditorSavesNoRelationshipWithoutBothVolumesOrWithAWordAsThrottle()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Mirror")
                     AddAggregate(window, "fas2", "aggr2", 16)
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     AddVolume(window, "fas2", "aggr2", "dr", 100)
                     ' The editor is driven through its properties and its Save button, and each
                     ' save below is checked against the SnapMirror table.
                     Dim mirror As UserControl_SnapMirror = ShowEditor(Of UserControl_SnapMirror)(window, "UserControl_SnapMirror1")
                     Dim save As Button = Find(Of Button)(mirror, "Button_Save")
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     mirror.SrcController = "fas1"
                     mirror.SrcVolume = "vol1"
                     mirror.DestController = "fas2"
                     save.PerformClick()
                     ' No destination volume has been set yet, so the save adds nothing.
                     Assert.Empty(ds.SnapMirror)
                     mirror.DestVolume = "dr"
                     mirror.Throttle = "fast"
                     save.PerformClick()
                     ' A throttle that is not a number is refused as well, even with both volumes
                     ' set.
                     Assert.Empty(ds.SnapMirror)
                     mirror.Throttle = "100"
                     save.PerformClick()
                     ' The text "100" is stored as the number 100.
                     Assert.Equal(100, ds.SnapMirror.Single().Throttle)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub OssvRelationshipBacksAHostPathUpIntoAQtree()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Ossv")
                     AddVolume(window, "fas1", "aggr1", "backup", 100)
                     Dim san As Control = Find(Of Control)(window, "UserControl_SANTree1")
                     ' The host is added through the SAN tree's menu handler, called by name with
                     ' no sender.
                     Invoke(san, "add_host_via_menu_handler", Nothing, EventArgs.Empty)
                     Dim hosts As UserControl_Hosts = Find(Of UserControl_Hosts)(window, "UserControl_Hosts1")
                     hosts.Hostname = "web1"
                     hosts.OS = "Redhat Linux"
                     ' Saving the host makes web1 available as the OSSV source below.
                     Find(Of Button)(hosts, "Button_SaveHost").PerformClick()

                     Dim ossv As UserControl_OSSV = ShowEditor(Of UserControl_OSSV)(window, "UserControl_OSSV1")
                     ossv.SrcHost = "web1"
                     ossv.SrcPath = "/var/www"
                     ossv.DestController = "fas1"
                     ossv.DestVolume = "backup"
                     ossv.DestQtree = "web1_www"
                     Find(Of Button)(ossv, "Button_Save").PerformClick()
                     Dim row As FilerDataSet.OSSVRow = Design(window).FilerDS.OSSV.Single()
                     Assert.Equal("web1", row.HostRow.Hostname)
                     Assert.Equal({"/var/www", "web1_www"}, {row.SrcPath, row.DestQtree})
                     ' The destination volume is stored by ID, looked up here back to its name.
                     Assert.Equal("backup", Design(window).FilerDS.FlexVol.FindByFlexVolID(row.DestVolumeID).Name)
                     ' Columns 6 and 7 hold joined paths: the host, a colon and the source path;
                     ' and fas1:/vol/ plus the volume, a slash and the qtree, giving
                     ' fas1:/vol/backup/web1_www.
                     Assert.Equal({"web1:/var/www", "fas1:/vol/backup/web1_www"}, {CStr(row(6)), CStr(row(7))})
                     Dim grid As DataGridView = Find(Of DataGridView)(ossv, "DataGridView1")
                     Assert.Equal(1, grid.Rows.Count)

                     ' The relationship opened and then deleted: Save adds it anew.
                     grid.Rows(0).Selected = True
                     ' Double-clicking the selected grid row loads the relationship back into the
                     ' form.
                     Invoke(grid, "OnDoubleClick", EventArgs.Empty)
                     ' Registered before Delete so its confirmation is answered Yes; Finally
                     ' removes it.
                     Answers("Delete OSSV Relationship?") = Sub(f) f.DialogResult = DialogResult.Yes
                     Find(Of Button)(ossv, "Button_Delete").PerformClick()
                     Assert.Equal(0, Design(window).FilerDS.OSSV.Count)
                     ' The form still holds the deleted relationship's fields, so Save writes a
                     ' new row with the same source path.
                     Find(Of Button)(ossv, "Button_Save").PerformClick()
                     Assert.Equal("/var/www", Design(window).FilerDS.OSSV.Single().SrcPath)
                 Finally
                     Answers.Remove("Delete OSSV Relationship?")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    <Fact>
    Public Sub QtreeShiftDraggedOntoAVolumeIsMirroredAndPlainDragsMoveContainers()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Moves")
                     AddAggregate(window, "fas2", "aggr2", 16)
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     AddVolume(window, "fas2", "aggr2", "dr", 100)
                     ' The qtree is added through the storage node's menu handler, and the qtree
                     ' editor is then named and saved.
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_Qtree")
                     Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor").QtreeName = "q1"
                     Find(Of Button)(Find(Of Control)(window, "UserControl_QtreeEditor"), "Button_Save").PerformClick()
                     ' A LUN in vol1 gives the plain drag below something to move.
                     AddLun(window, "fas1", "aggr1", "vol1", "lun1", 10)
                     Dim ds As FilerDataSet = Design(window).FilerDS

                     ' Shift: a qtree SnapMirror into the volume, its destination qtree made there.
                     Assert.Equal(DragDropEffects.Copy, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1", "q1"), StorageNode(window, "fas2", "aggr2", "dr"), 4))
                     Dim mirror As FilerDataSet.SnapMirrorRow = ds.SnapMirror.Single()
                     ' dr now also has a q1, so the source is picked as the qtree in vol1.
                     Assert.Equal(ds.Qtree.Single(Function(q) q.FlexVolRow.Name = "vol1").QtreeID, mirror.SrcQtreeID)
                     Assert.Equal({"q1"}, StorageNode(window, "fas2", "aggr2", "dr").Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))
                     ' The same name again is refused with its message.
                     Said.Clear()
                     ' Said was cleared just before, so it holds only this drag's message.
                     DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1", "q1"), StorageNode(window, "fas2", "aggr2", "dr"), 4)
                     Assert.Equal({"Duplicate QTree name: 'q1'"}, Said)
                     ' The refused drag added no second relationship.
                     Assert.Equal(1, ds.SnapMirror.Count)

                     ' Without keys a LUN moves to another volume, and a volume to another aggregate.
                     Assert.Equal(DragDropEffects.Move, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1", "lun1"), StorageNode(window, "fas2", "aggr2", "dr"), 0))
                     ' The LUN row now points at dr; it is moved before vol1 itself moves.
                     Assert.Equal("dr", ds.FlexVol.FindByFlexVolID(ds.LUN.Single().VolumeID).Name)
                     Assert.Equal(DragDropEffects.Move, DragNode(window, StorageNode(window, "fas1", "aggr1", "vol1"), StorageNode(window, "fas2", "aggr2"), 0))
                     Dim moved As FilerDataSet.FlexVolRow = ds.FlexVol.Single(Function(v) v.Name = "vol1")
                     ' vol1 keeps its row and name but now belongs to fas2 and aggr2.
                     Assert.Equal({"fas2", "aggr2"}, {moved.FilerRow.Hostname, moved.AggregateRow.Name})
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
