''' <summary>Job 5: FlexVols, qtrees and LUNs from the storage tree, igroups with hosts' HBAs, copy/paste and delete, summaries.</summary>
Public Class ContainerTests

    ''' <summary>
    ''' Walks one design from a bare volume to a LUN mapped through an igroup, then checks the data
    ''' set rows, the storage tree and the summary panel. A break anywhere in the storage, SAN host
    ''' or igroup editors therefore fails this test.
    ''' </summary>
    <Fact>
    Public Sub VolumeQtreeAndLunAreMadeFromTheTreeAndTheLunMappedToAnIgroupOfAHostsHba()
        ' All work runs inside the delegate given to OnUi. The Try/Finally closes the window
        ' whether or not an assertion throws.
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Containers")
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     ' The Add Qtree menu is opened on vol1's node, and the asserts that follow
                     ' expect the editor's Controller and Volume to come from that node, since the
                     ' test never types them.
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_Qtree")
                     Dim qtrees As UserControl_Qtree = Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor")
                     Assert.Equal("fas1", qtrees.Controller)
                     Assert.Equal("vol1", qtrees.Volume)
                     qtrees.QtreeName = "q1"
                     Find(Of Button)(qtrees, "Button_Save").PerformClick()

                     ' A host with an HBA, from the SAN tree.
                     Dim san As Control = Find(Of Control)(window, "UserControl_SANTree1")
                     ' san is typed only as Control, so its Add Host menu handler is reached by
                     ' name through Invoke, with a Nothing sender and empty event args.
                     Invoke(san, "add_host_via_menu_handler", Nothing, EventArgs.Empty)
                     Dim hosts As UserControl_Hosts = Find(Of UserControl_Hosts)(window, "UserControl_Hosts1")
                     hosts.Hostname = "db1"
                     hosts.OS = "Solaris"
                     Find(Of Button)(hosts, "Button_SaveHost").PerformClick()
                     Dim hostTree As TreeViewAdv = Find(Of TreeViewAdv)(san, "TreeViewAdv_Hosts")
                     ' The host must be selected before the Add HBA handler runs, because the
                     ' assert below expects the new HBA as the only child of this first host node.
                     hostTree.SelectedNode = hostTree.Nodes(0)
                     Invoke(san, "add_hba_via_menu_handler", Nothing, EventArgs.Empty)
                     hosts.HBAName = "hba0"
                     hosts.Address = "10:00:00:00:c9:2b:3c:4d"
                     Find(Of Button)(hosts, "Button_Save_HBA").PerformClick()
                     ' Texts lists the child node captions, so this checks that exactly one node,
                     ' hba0, sits under db1.
                     Assert.Equal({"hba0"}, Texts(hostTree.Nodes(0).Nodes))

                     ' An igroup on fas1 (Add iGroup on the controller's node), the HBA dropped on it.
                     Dim igroups As UserControl_iGroups = ShowEditor(Of UserControl_iGroups)(window, "UserControl_iGroups1")
                     Dim groupTree As TreeViewAdv = Find(Of TreeViewAdv)(igroups, "TreeViewAdv_iGroups")
                     ' Nodes(0).Nodes(0) is the first child of the first root, which the comment
                     ' above calls fas1's controller node. The igroup saved below is read back one
                     ' level deeper, at Nodes(0).Nodes(0).Nodes(0).
                     groupTree.SelectedNode = groupTree.Nodes(0).Nodes(0)
                     igroups.add_igroup_via_menu_handler(Nothing, EventArgs.Empty)
                     igroups.iGroupName = "dbgroup"
                     igroups.OSType = "solaris"
                     Find(Of Button)(igroups, "Button1_Save").PerformClick()
                     Dim groupNode As TreeNodeAdv = groupTree.Nodes(0).Nodes(0).Nodes(0)
                     ' The HBA node is dropped onto the igroup node, and the drop must report
                     ' Copy. The member then appears under the igroup as "host - hba", here "db1 -
                     ' hba0".
                     Assert.Equal(DragDropEffects.Copy, MouseDrop(groupTree, groupNode, hostTree.Nodes(0).Nodes(0)))
                     Assert.Equal({"db1 - hba0"}, Texts(groupNode.Nodes))

                     ' The LUN in the qtree, mapped to the igroup.
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1", "q1"), "MenuHandler_Add_LUN")
                     Dim luns As UserControl_LUNs = Find(Of UserControl_LUNs)(window, "UserControl_LUNs1")
                     Assert.Equal({"fas1", "vol1", "q1"}, {luns.Controller, luns.VolumeName, luns.QtreeName})
                     luns.LUNName = "lun1"
                     luns.LUNSize = 20
                     luns.LUNUnit = "GiB"
                     luns.LUNType = "solaris"
                     Dim mappedTo As ListBox = Find(Of ListBox)(luns, "ListBox_MappedTo")
                     ' If dbgroup were missing from the list, FindStringExact would return -1 and
                     ' clear the selection. The failure would then surface at the mapping assert
                     ' further down, not here.
                     mappedTo.SelectedIndex = mappedTo.FindStringExact("dbgroup")
                     Find(Of Button)(luns, "Button_Save").PerformClick()

                     ' Single() throws on zero rows or more than one, so each check below also
                     ' proves that exactly one volume, qtree, LUN and igroup member was made.
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Dim volume As FilerDataSet.FlexVolRow = ds.FlexVol.Single()
                     ' GB is not given anywhere in this test, so this also pins the unit AddVolume
                     ' leaves on the row. CStr turns the numeric Size of 100 into "100" for the
                     ' array compare.
                     Assert.Equal({"vol1", "100", "GB", "aggr1"}, {volume.Name, CStr(volume.Size), volume.Unit, volume.AggregateRow.Name})
                     ' The qtree path joins volume and qtree as /vol/vol1/q1, and the LUN's full
                     ' path below appends its own name to that.
                     Assert.Equal("/vol/vol1/q1", ds.Qtree.Single().expPath)
                     Dim lun As FilerDataSet.LUNRow = ds.LUN.Single()
                     Assert.Equal("/vol/vol1/q1/lun1", lun.expFullPath)
                     ' The mapping is followed from the LUN through its mapping row to the igroup,
                     ' so a LUN saved without a mapping row fails on Single().
                     Assert.Equal("dbgroup", lun.GetIGroupMappedLUNRows().Single().iGroupRow.Name)
                     Assert.Equal("hba0", ds.iGroupMember.Single().HBARow.HBADescription)
                     ' The LUN must show under the qtree node it was created from, not directly
                     ' under vol1.
                     Assert.Equal({"lun1"}, Texts(StorageNode(window, "fas1", "aggr1", "vol1", "q1").Nodes))

                     ' A click on a node shows its summary.
                     Dim summary As Control = Find(Of Control)(window, "UserControl_ContainerSummary1")
                     Dim storage As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage")
                     storage.SelectedNode = StorageNode(window, "fas1", "aggr1")
                     ' Control.OnClick is protected, so the click is raised by name after the node
                     ' is selected.
                     Invoke(storage, "OnClick", EventArgs.Empty)
                     Assert.True(summary.Visible)
                     Assert.True(Find(Of GroupBox)(summary, "GroupBox_AggrSummary").Visible)
                     Assert.False(Find(Of GroupBox)(summary, "GroupBox_ClusterSummary").Visible)
                     ' vol1 is the only volume this test adds to aggr1, and the aggregate summary
                     ' is expected to count 1.
                     Assert.Equal("1", Find(Of Label)(summary, "aggr_VolumeCount").Text)
                     storage.SelectedNode = StorageNode(window, "fas1", "aggr1", "vol1")
                     Invoke(storage, "OnClick", EventArgs.Empty)
                     Assert.True(Find(Of GroupBox)(summary, "GroupBox_FlexvolSummary").Visible)
                     Assert.False(Find(Of GroupBox)(summary, "GroupBox_AggrSummary").Visible)
                     ' vol1 holds one qtree (q1) and one LUN (lun1), so both flexvol summary
                     ' counts read 1.
                     Assert.Equal({"1", "1"}, {Find(Of Label)(summary, "vol_QtreeCount").Text, Find(Of Label)(summary, "vol_luncount").Text})
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that a qtree marked as already on the system keeps its identity fields locked when
    ''' another field changes, and that Clear unlocks them.
    ''' </summary>
    <Fact>
    Public Sub ExistingQtreeStaysLockedWhenItsSecurityStyleChanges()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "QtreeLock")
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_Qtree")
                     Dim qtrees As UserControl_Qtree = Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor")
                     qtrees.QtreeName = "q1"
                     Find(Of Button)(qtrees, "Button_Save").PerformClick()
                     ' Marked as on the system already, as an ASUP import does, and opened from the grid.
                     Design(window).FilerDS.Qtree.Single().ExistingObject = True
                     Dim grid As DataGridView = Find(Of DataGridView)(qtrees, "DataGridView_Qtree")
                     ' The row is selected before the double-click handler is invoked. The grid
                     ' holds only q1, so row 0 is that qtree.
                     grid.Rows(0).Selected = True
                     ' The cell event args are column 0 and row 0, matching the row selected
                     ' above.
                     Invoke(qtrees, "DataGridView_Qtree_CellDoubleClick", grid, New DataGridViewCellEventArgs(0, 0))
                     ' Changing the security style after the load must not re-enable the name,
                     ' controller or volume fields.
                     qtrees.SecurityStyle = "ntfs"
                     Assert.Equal({False, False, False}, {Find(Of TextBox)(qtrees, "TextBox_QtreeName").Enabled, Find(Of ComboBox)(qtrees, "ComboBox_Controller").Enabled, Find(Of ComboBox)(qtrees, "ComboBox_Volume").Enabled})
                     ' Clear starts a new qtree with the fields open again.
                     Find(Of Button)(qtrees, "Button_Clear").PerformClick()
                     ' After Clear, all three fields are enabled again for a new qtree.
                     Assert.Equal({True, True, True}, {Find(Of TextBox)(qtrees, "TextBox_QtreeName").Enabled, Find(Of ComboBox)(qtrees, "ComboBox_Controller").Enabled, Find(Of ComboBox)(qtrees, "ComboBox_Volume").Enabled})
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that a qtree whose mirror and vault ID columns are null can still be edited and
    ''' saved.
    ''' </summary>
    <Fact>
    Public Sub QtreeWithoutMirrorAndVaultIdsIsSavedAfterAnEdit()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "QtreeIds")
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_Qtree")
                     Dim qtrees As UserControl_Qtree = Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor")
                     qtrees.QtreeName = "q1"
                     Find(Of Button)(qtrees, "Button_Save").PerformClick()
                     ' No mirror or vault ID, as a design file written without those columns reads.
                     Dim q1 As FilerDataSet.QtreeRow = Design(window).FilerDS.Qtree.Single()
                     ' Both IDs are set to DBNull on the live row, not through the editor, before
                     ' it is reopened.
                     q1.SetSnapMirrorIdNull()
                     q1.SetSnapVaultIdNull()
                     Dim grid As DataGridView = Find(Of DataGridView)(qtrees, "DataGridView_Qtree")
                     grid.Rows(0).Selected = True
                     Invoke(qtrees, "DataGridView_Qtree_CellDoubleClick", grid, New DataGridViewCellEventArgs(0, 0))
                     qtrees.QtreeName = "q2"
                     Find(Of Button)(qtrees, "Button_Save").PerformClick()
                     ' The assert is on the same q1 row object, so it passes only if the save
                     ' updated that row in place under the new name q2.
                     Assert.Equal("q2", q1.Name)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that an igroup reopened from the tree, with only its controller changed, ends up on
    ''' the other controller.
    ''' </summary>
    <Fact>
    Public Sub IgroupWhoseControllerAloneIsChangedIsSavedOnTheOtherController()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     ' NewDesign with AddCluster is used here instead of BuildPair, giving the two
                     ' controllers fas1 and fas2 that the igroup is moved between.
                     NewDesign(window, "Igroups")
                     AddCluster(window, "fas1", "fas2")
                     AddIgroup(window, "fas1", "g1")
                     Dim igroups As UserControl_iGroups = Find(Of UserControl_iGroups)(window, "UserControl_iGroups1")
                     Dim groupTree As TreeViewAdv = Find(Of TreeViewAdv)(igroups, "TreeViewAdv_iGroups")
                     groupTree.SelectedNode = NodeAt(groupTree, "fas1", "g1")
                     ' OnDoubleClick is protected on Control and is raised by name. It opens g1,
                     ' selected just above, in the editor.
                     Invoke(groupTree, "OnDoubleClick", EventArgs.Empty)
                     igroups.Controller = "fas2"
                     Find(Of Button)(igroups, "Button1_Save").PerformClick()
                     ' Single() also proves the igroup was moved, not copied: one row, now on
                     ' fas2.
                     Assert.Equal("fas2", Design(window).FilerDS.iGroup.Single().FilerRow.Hostname)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Copies vol1 with its qtree onto aggr2 on the other controller, then deletes aggr1 and checks
    ''' that only the original contents went with it.
    ''' </summary>
    <Fact>
    Public Sub CopiedVolumeIsPastedOntoAnotherAggregateAndDeletedWithItsContents()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "CopyPaste")
                     AddAggregate(window, "fas2", "aggr2", 16)
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_Qtree")
                     Find(Of UserControl_Qtree)(window, "UserControl_QtreeEditor").QtreeName = "q1"
                     Find(Of Button)(Find(Of Control)(window, "UserControl_QtreeEditor"), "Button_Save").PerformClick()

                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "NodeCopyHandler")
                     StorageMenu(window, StorageNode(window, "fas2", "aggr2"), "NodePasteHandler")
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' The copy is found by its aggregate, not by name, because its name is read
                     ' back from the row and compared with the pasted node instead of being
                     ' assumed to be vol1.
                     Dim copy As FilerDataSet.FlexVolRow = ds.FlexVol.Single(Function(v) v.AggregateRow.Name = "aggr2")
                     Assert.Equal(100, copy.Size)
                     ' The paste brings the qtree along, so the copy has one qtree row and the
                     ' tree shows q1 under the pasted node.
                     Assert.Equal(1, copy.GetQtreeRows().Length)
                     Dim pasted As TreeNodeAdv = StorageNode(window, "fas2", "aggr2").Nodes(0)
                     Assert.Equal(copy.Name, pasted.Text)
                     Assert.Equal({"q1"}, Texts(pasted.Nodes))

                     ' Delete asks first; No keeps the aggregate, Yes takes it with its volume and qtree.
                     Answers("Delete Confirmation") = Sub(f) f.DialogResult = DialogResult.No
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1"), "DeleteNodeHandler")
                     Assert.Equal(2, ds.Aggregate.Count)
                     Answers("Delete Confirmation") = Sub(f) f.DialogResult = DialogResult.Yes
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1"), "DeleteNodeHandler")
                     ' With Yes, only aggr2 and its pasted volume remain.
                     Assert.Equal({"aggr2"}, ds.Aggregate.Select(Function(a) a.Name))
                     Assert.Equal({"aggr2"}, ds.FlexVol.Select(Function(v) v.AggregateRow.Name))
                     ' One qtree is left, the copy's. The original q1 went with vol1 and aggr1.
                     Assert.Equal(1, ds.Qtree.Count)
                     Assert.Empty(StorageNode(window, "fas1").Nodes)
                 Finally
                     ' Answers is not local to this test, so the entry is removed in Finally, and
                     ' a later delete is not answered by it.
                     Answers.Remove("Delete Confirmation")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that adding an ordinary volume next to the root volume keeps the aggregate marked as
    ''' root and leaves vol0 as its only root volume.
    ''' </summary>
    <Fact>
    Public Sub VolumeBesideTheRootVolumeLeavesItsAggregateTheRootAggregate()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Root")
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1"), "MenuHandler_Add_RootVolume")
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     Dim aggr As FilerDataSet.AggregateRow = Design(window).FilerDS.Aggregate.Single()
                     Assert.True(aggr.RootAggr)
                     ' The test never gives the name vol0, so it comes from the root volume menu.
                     ' Only that volume, and not vol1, may carry RootVolume.
                     Assert.Equal({"vol0"}, aggr.GetFlexVolRows().Where(Function(v) v.RootVolume).Select(Function(v) v.Name))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that the volume and LUN editors flag duplicate and invalid names, and that a tree
    ''' rename to a sibling LUN's name is refused.
    ''' </summary>
    <Fact>
    Public Sub EditorsMarkDuplicateAndInvalidNames()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "Names")
                     AddVolume(window, "fas1", "aggr1", "vol1", 100)
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1"), "MenuHandler_Add_Flexvol")
                     Dim volumes As UserControl_Flexvols = Find(Of UserControl_Flexvols)(window, "UserControl_Flexvols1")
                     volumes.VolumeName = "vol1"
                     ' The duplicate error appears as soon as the name is set, before any save.
                     Assert.Equal("Duplicate Volume Name", Field(Of ErrorProvider)(volumes, "ErrorProvider1").GetError(Find(Of TextBox)(volumes, "TextBox_VolName")))
                     volumes.VolumeName = "1vol"
                     ' Said is cleared first, so the compare below sees only the message from this
                     ' Save: exactly one "Invalid volume name".
                     Said.Clear()
                     Find(Of Button)(volumes, "Button_Save").PerformClick()
                     Assert.Equal({"Invalid volume name"}, Said)
                     ' The volume count stays at 1, so the invalid name was not saved.
                     Assert.Equal(1, Design(window).FilerDS.FlexVol.Count)

                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_LUN")
                     Dim luns As UserControl_LUNs = Find(Of UserControl_LUNs)(window, "UserControl_LUNs1")
                     luns.LUNName = "lun1"
                     luns.LUNSize = 10
                     luns.LUNUnit = "GiB"
                     Find(Of Button)(luns, "Button_Save").PerformClick()
                     ' The same editor instance, luns, is reused for the second LUN. Only its name
                     ' is set before the duplicate check.
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1", "vol1"), "MenuHandler_Add_LUN")
                     luns.LUNName = "lun1"
                     ' Duplicate LUN names are checked within the volume, and the message names
                     ' it, here vol1.
                     Assert.Equal("Duplicate LUN name in this volume (vol1)", Field(Of ErrorProvider)(luns, "ErrorProvider1").GetError(Find(Of TextBox)(luns, "TextBox_LUNName")))
                     luns.LUNName = "lun2"
                     ' An empty string from GetError means no error is set for the box.
                     Assert.Equal("", Field(Of ErrorProvider)(luns, "ErrorProvider1").GetError(Find(Of TextBox)(luns, "TextBox_LUNName")))

                     ' Renamed in the tree to its neighbour's name, lun2 keeps its own (Cancel); a volume's name is taken.
                     Find(Of Button)(luns, "Button_Save").PerformClick()
                     Dim lun2 As TreeNodeAdv = StorageNode(window, "fas1", "aggr1", "vol1", "lun2")
                     ' The editor's validating handler is raised by name with the proposed text
                     ' lun1. The names stay lun1 and lun2, so lun2 keeps its own name.
                     Invoke(Find(Of Control)(window, "UserControl_FilersTree1"), "TreeViewAdv1_NodeEditorValidating", lun2.TreeView, New TreeNodeAdvCancelableEditEventArgs(lun2, "lun1"))
                     ' OrderBy makes the compare independent of row order in the LUN table.
                     Assert.Equal({"lun1", "lun2"}, Design(window).FilerDS.LUN.Select(Function(l) l.Name).OrderBy(Function(n) n))
                     Invoke(Find(Of Control)(window, "UserControl_FilersTree1"), "TreeViewAdv1_NodeEditorValidating", lun2.TreeView, New TreeNodeAdvCancelableEditEventArgs(lun2, "vol1"))
                     ' The proposed name vol1 matches only a volume, not a LUN, and is accepted:
                     ' lun2 becomes vol1.
                     Assert.Equal({"lun1", "vol1"}, Design(window).FilerDS.LUN.Select(Function(l) l.Name).OrderBy(Function(n) n))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that the aggregate editor keeps its chosen disk type while another editor is shown,
    ''' and that saving stores that type.
    ''' </summary>
    <Fact>
    Public Sub AggregateKeepsItsDiskModelWhileAnotherEditorIsShown()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "AggrTabs")
                     AddCluster(window, "fas1", "fas2")
                     AddShelves(window, 2)
                     AssignDisks(window, 20, 20)
                     StorageMenu(window, StorageNode(window, "fas1"), "MenuHandler_Add_Aggregate")
                     Dim aggregates As UserControl_Aggregates = Find(Of UserControl_Aggregates)(window, "UserControl_Aggregates1")
                     aggregates.AggregateName = "aggr1"
                     Dim sizes As ComboBox = Find(Of ComboBox)(aggregates, "ComboBox_DiskSize")
                     sizes.SelectedIndex = sizes.FindStringExact("450SAS15K")
                     aggregates.DiskCount = 16
                     ' The disk allocation editor is shown and the aggregate editor brought back
                     ' before the save, so the selection must survive the switch.
                     ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
                     ShowEditor(Of Control)(window, "UserControl_Aggregates1")
                     Assert.Equal("450SAS15K", sizes.SelectedItem)
                     Find(Of Button)(aggregates, "Button_Save").PerformClick()
                     ' The type is checked both on the combo before the save and on the saved
                     ' aggregate row.
                     Assert.Equal("450SAS15K", Design(window).FilerDS.Aggregate.Single().DiskType)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Checks that the controller summary shows its aggregate size in the chosen unit, and that
    ''' deleting the aggregate being shown empties its summary.
    ''' </summary>
    <Fact>
    Public Sub ControllerSummaryFollowsTheUnitAndADeletedAggregateLeavesTheSummary()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     BuildPair(window, "SummaryUnit")
                     Dim summary As Control = Find(Of Control)(window, "UserControl_ContainerSummary1")
                     Dim storage As TreeViewAdv = Find(Of TreeViewAdv)(window, "TreeViewAdv_Storage")
                     storage.SelectedNode = StorageNode(window, "fas1")
                     Invoke(storage, "OnClick", EventArgs.Empty)
                     Assert.True(Find(Of GroupBox)(summary, "GroupBox_ControllerSummary").Visible)
                     Find(Of RadioButton)(summary, "RadioButton_UnitTB").Checked = True
                     Dim count As Integer, size As Double
                     ' The expected value comes from the same SpaceCalculator call for fas1 with
                     ' "TB". count and size are filled in by the call.
                     Call New SpaceCalculator(Design(window).FilerDS).getAggrSpaceByController(Design(window).helper.GetFilerRowbyHostname("fas1").FilerID, count, size, "TB")
                     ' CLng rounds half to even, so a size of 2.5 shows as "2" and 3.5 as "4". The
                     ' label must match that whole number.
                     Assert.Equal(CStr(CLng(size)), Find(Of Label)(summary, "controller_asize").Text)

                     ' The first aggregate (its ID is 0) shown, then deleted: its summary is cleared.
                     storage.SelectedNode = StorageNode(window, "fas1", "aggr1")
                     Invoke(storage, "OnClick", EventArgs.Empty)
                     ' The summary names the aggregate as controller:aggregate.
                     Assert.Equal("fas1:aggr1", Find(Of Label)(summary, "aggr_name").Text)
                     Answers("Delete Confirmation") = Sub(f) f.DialogResult = DialogResult.Yes
                     StorageMenu(window, StorageNode(window, "fas1", "aggr1"), "DeleteNodeHandler")
                     ' After the confirmed delete, the aggregate summary's name label is empty.
                     Assert.Equal("", Find(Of Label)(summary, "aggr_name").Text)
                 Finally
                     ' The Delete Confirmation answer is removed whatever the outcome, and the
                     ' window is closed.
                     Answers.Remove("Delete Confirmation")
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
