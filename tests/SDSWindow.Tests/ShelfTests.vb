''' <summary>Job 4: disk shelves stacked and placed in the cabinet, their disks given to the two controllers.</summary>
Public Class ShelfTests

    ''' <summary>
    ''' Flattens each grid row into one string by joining its cell values with commas, so a
    ''' model/count row reads "450SAS15K,48". Comparing whole arrays also checks the row count and
    ''' order.
    ''' </summary>
    Private Shared Function Rows(ByVal grid As DataGridView) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToArray()
    End Function

    ''' <summary>
    ''' Two shelves are added, placed and shown in the shelf tree. Their 48 disks are split between
    ''' the controllers by hand, then by each auto-allocate button once an aggregate needs them.
    ''' </summary>
    <Fact>
    Public Sub ShelvesAreStackedPlacedAndTheirDisksAssigned()
        ' The Try/Finally closes the window even when an assertion throws.
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "Shelves")
                     AddCluster(window, "fas1", "fas2")
                     AddShelves(window, 2)
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' Single() also asserts that both shelves from one AddShelves call went into
                     ' one stack rather than two.
                     Dim stack As FilerDataSet.ShelfStackRow = ds.ShelfStack.Single()
                     Assert.Equal("DS4243", stack.StackType)
                     Assert.Equal(1, stack.StackNumber)
                     ' From the cabinet's top (slot 39), three units a shelf, clear of the controllers at 18 and 21.
                     Assert.Equal({"10 450SAS15K 24 in 1/38", "11 450SAS15K 24 in 1/34"},
                                  stack.GetDiskShelfRows().Select(Function(d) d.ShelfID & " " & d.DiskType & " " & d.Disks & " in " & d.Cabinet & "/" & d.CabinetSlot))
                     ' The tree is reached by control name through its user control, so renaming
                     ' either control in the designer breaks this lookup.
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(Find(Of Control)(window, "UserControl_DiskShelfTree1"), "TreeViewAdv1")
                     ' Nodes(0) is the tree's root and its first child is the only stack.
                     Dim stackNode As TreeNodeAdv = tree.Nodes(0).Nodes(0)
                     Assert.Equal("Stack1 (DS4243, unmapped)", stackNode.Text)
                     ' The tree labels each shelf as "(ShelfID) DiskType (cabinet,slot)", matching
                     ' the rows checked just above.
                     Assert.Equal({"(10) 450SAS15K (1,38)", "(11) 450SAS15K (1,34)"}, stackNode.Nodes.Cast(Of TreeNodeAdv).Select(Function(n) n.Text))

                     Dim alloc As Control = ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
                     ' Two shelves of 24 disks give one unassigned row of 2 × 24 = 48.
                     Assert.Equal({"450SAS15K,48"}, Rows(Find(Of DataGridView)(alloc, "DataGridView_Unassigned")))
                     AssignDisks(window, 20, 20)
                     ' 48 − 20 − 20 leaves 8 unassigned.
                     Assert.Equal({"450SAS15K,8"}, Rows(Find(Of DataGridView)(alloc, "DataGridView_Unassigned")))
                     ' Assert.All checks the allocation row of each controller.
                     Assert.All(ds.DiskAllocation, Sub(a) Assert.Equal(20, a.DisksAssigned))

                     ' Auto-allocation gives each controller its allocated disks and the spares the policy asks for.
                     AddAggregate(window, "fas1", "aggr1", 10)
                     ' Picks fas1's allocation row through its parent Filer row.
                     Dim fas1 As FilerDataSet.DiskAllocationRow = ds.DiskAllocation.Single(Function(a) a.FilerRow.Hostname = "fas1")
                     ' DisksAllocated follows the aggregate's 10 disks, while DisksAssigned is
                     ' still the 20 given above.
                     Assert.Equal(10, fas1.DisksAllocated)
                     ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
                     Find(Of Button)(alloc, "Button_AutoAllocateBest").PerformClick()
                     ' Best reduces fas1 from 20 to 12 assigned, that is 10 allocated plus 2
                     ' spares.
                     Assert.Equal(12, fas1.DisksAssigned)
                     Find(Of Button)(alloc, "Button_AutoAllocate1").PerformClick()
                     ' Policy 1 gives 10 + 1 = 11.
                     Assert.Equal(11, fas1.DisksAssigned)
                     Find(Of Button)(alloc, "Button_AutoAllocate2").PerformClick()
                     ' Policy 2 gives 10 + 2 = 12, the same as Best here.
                     Assert.Equal(12, fas1.DisksAssigned)
                     ' fas2 has no aggregate: its assignment is left alone.
                     Assert.Equal(20, ds.DiskAllocation.Single(Function(a) a.FilerRow.Hostname = "fas2").DisksAssigned)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' A stack is refused when shelf 1 has no disk type. The primary add is refused with no model
    ''' selected, and policy 2 is refused when the shelf cannot cover both aggregates.
    ''' </summary>
    <Fact>
    Public Sub StackWithoutFirstShelfAndAssignmentWithoutModelAreRefused()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfRules")
                     AddCluster(window, "fas1", "fas2")
                     Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
                     ' Selecting the root gives AddStackHandler its target. The handler is then
                     ' invoked by name with no sender.
                     tree.SelectedNode = tree.Nodes(0)
                     Invoke(shelfTree, "AddStackHandler", Nothing, EventArgs.Empty)
                     Dim editor As Control = Find(Of Control)(window, "UserControl_DiskShelves_v31")
                     Find(Of TabControlAdv)(editor, "TabControlAdv1").SelectedTab = Find(Of TabPageAdv)(editor, "TabPageAdv_DS4243")
                     ' Only shelf 2 gets a disk type, so shelf 1 is left undefined.
                     Find(Of ComboBox)(editor, "ComboBox_DS4243_DiskType_2").SelectedItem = "450SAS15K"
                     Find(Of Button)(editor, "Button_DS4243_AddStack").PerformClick()
                     ' The refusal shows as an ErrorProvider error on shelf 1's combo box, not as
                     ' a message box.
                     Assert.Equal("Shelf ID 1 MUST be defined.  Please choose a disk type for Shelf ID 1.",
                                  Field(Of ErrorProvider)(editor, "ErrorProvider1").GetError(Find(Of ComboBox)(editor, "ComboBox_DS4243_DiskType_1")))
                     ' Nothing is stored when the stack is refused.
                     Assert.Equal(0, Design(window).FilerDS.ShelfStack.Count)

                     ' One shelf gives 24 unassigned disks of a single model.
                     AddShelves(window, 1)
                     Dim alloc As Control = ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
                     ' With no row selected in the Unassigned grid, the primary add has no model
                     ' to take.
                     Find(Of DataGridView)(alloc, "DataGridView_Unassigned").ClearSelection()
                     ' Said is cleared so the assertion below sees only the messages from this
                     ' click.
                     Said.Clear()
                     Field(Of ButtonAdv)(alloc, "ButtonAdv_PrimaryAdd").PerformClick()
                     Assert.Equal({"Please select a disk drive model from the Unassigned table."}, Said)
                     ' The refused add leaves each controller at 0 assigned.
                     Assert.All(Design(window).FilerDS.DiskAllocation, Sub(a) Assert.Equal(0, a.DisksAssigned))

                     ' Aggregates on both controllers need more disks and spares than the shelf has.
                     AssignDisks(window, 12, 12)
                     ' 12 + 12 assigns all 24 disks, so nothing is left unassigned to cover
                     ' aggregates of 10 and 12 plus their spares.
                     AddAggregate(window, "fas1", "aggr1", 10)
                     AddAggregate(window, "fas2", "aggr2", 12)
                     ShowEditor(Of Control)(window, "UserControl_DiskAllocation1")
                     Said.Clear()
                     Find(Of Button)(alloc, "Button_AutoAllocate2").PerformClick()
                     ' The refusal names fas2.
                     Assert.Equal({"No enough 450SAS15K to assign to fas2"}, Said)
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Deleting a stack asks one question. Yes moves its shelves to "Unassigned Shelves", No
    ''' deletes them. The delete is refused outright while an aggregate uses the shelves' disks.
    ''' </summary>
    <Fact>
    Public Sub DeletedStackKeepsItsShelvesUnlessTheirDisksAreInUse()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfDelete")
                     AddCluster(window, "fas1", "fas2")
                     AddShelves(window, 2)
                     Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
                     Dim ds As FilerDataSet = Design(window).FilerDS

                     ' Yes keeps the shelves, without a stack.
                     Answers("Delete Shelf Stack") = Sub(f) f.DialogResult = DialogResult.Yes
                     ' The stack node is the root's first child while no unassigned shelves exist.
                     tree.SelectedNode = tree.Nodes(0).Nodes(0)
                     Invoke(shelfTree, "DeleteStackHandler", Nothing, EventArgs.Empty)
                     Assert.Equal(0, ds.ShelfStack.Count)
                     Assert.Equal(2, ds.DiskShelf.Count)
                     ' After the delete, the root's only child is the unassigned group, holding
                     ' both shelves.
                     Dim unassigned As TreeNodeAdv = tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single()
                     Assert.Equal("Unassigned Shelves", unassigned.Text)
                     Assert.Equal(2, unassigned.Nodes.Count)

                     ' No deletes them, but not while an aggregate uses their disks.
                     AddShelves(window, 1)
                     ' Three shelves give 72 disks, so fas1 can take 60, leaving 12 unassigned and
                     ' fas2 at 0.
                     AssignDisks(window, 60, 0)
                     AddAggregate(window, "fas1", "aggr1", 60)
                     Answers("Delete Shelf Stack") = Sub(f) f.DialogResult = DialogResult.No
                     ' The root now has both a stack node and the unassigned group, so the stack
                     ' is found by its label prefix.
                     tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Stack"))
                     Said.Clear()
                     Invoke(shelfTree, "DeleteStackHandler", Nothing, EventArgs.Empty)
                     ' Two messages are shown. Only the second, the refusal, is checked.
                     Assert.Equal(2, Said.Count)
                     Assert.Equal("450SAS15K have Aggregate assigned, Please reassign Aggregate and try again", Said(1))
                     ' Nothing is deleted: still one stack and three shelves.
                     Assert.Equal(1, ds.ShelfStack.Count)
                     Assert.Equal(3, ds.DiskShelf.Count)
                 Finally
                     ' The canned answer is removed so later tests get no preset reply to this
                     ' dialog.
                     Answers.Remove("Delete Shelf Stack")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Delete Stack acts on the node whose menu was opened, not on the selected node.
    ''' </summary>
    <Fact>
    Public Sub DeleteStackOnAStacksMenuDeletesThatStack()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfStackMenu")
                     AddCluster(window, "fas1", "fas2")
                     ' The first call makes Stack1 with one shelf and the second makes Stack2 with
                     ' two.
                     AddShelves(window, 1)
                     AddShelves(window, 2)
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(Find(Of Control)(window, "UserControl_DiskShelfTree1"), "TreeViewAdv1")
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' With Stack1 selected, Delete Stack on Stack2's menu deletes Stack2 (Yes keeps its shelves).
                     tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Stack1"))
                     Answers("Delete Shelf Stack") = Sub(f) f.DialogResult = DialogResult.Yes
                     RightClick(tree, tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Stack2")), "Delete Stack")
                     ' Only stack number 1 is left. 1S is a Short literal, matching StackNumber's
                     ' type.
                     Assert.Equal({1S}, ds.ShelfStack.Select(Function(s) s.StackNumber))
                     ' Stack1 keeps its single shelf, so the selection did not change it.
                     Assert.Equal(1, ds.ShelfStack.Single().GetDiskShelfRows().Length)
                 Finally
                     Answers.Remove("Delete Shelf Stack")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The controllers are placed in an "other" cabinet. A stack then saved with the non-numeric
    ''' cabinet "R2" is refused, and its shelves keep their cabinet and slots.
    ''' </summary>
    <Fact>
    Public Sub StackEditedWithACabinetThatIsNoNumberKeepsItsShelves()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfCabinet")
                     Dim editor As UserControl_Filers = ControllerEditor(window)
                     FillController(editor, "fas1", "fas2")
                     ' The controllers are saved with the other-cabinet option rather than the
                     ' default cabinet.
                     Find(Of RadioButton)(editor, "RadioButton_OtherCabinet").Checked = True
                     Find(Of Button)(editor, "Button_Save").PerformClick()
                     AddShelves(window, 2)
                     Dim stack As FilerDataSet.ShelfStackRow = Design(window).FilerDS.ShelfStack.Single()

                     ' The stack opened from the shelf tree and saved with a third-party cabinet "R2": refused, its shelves stay.
                     Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
                     tree.SelectedNode = tree.Nodes(0).Nodes(0)
                     ' Double-clicking the selected stack opens it in the shelf editor.
                     Invoke(shelfTree, "TreeViewAdv1_DoubleClick", tree, EventArgs.Empty)
                     Dim shelves As Control = Find(Of Control)(window, "UserControl_DiskShelves_v31")
                     Find(Of TextBox)(shelves, "TextBox_DS4243_cabinet2").Text = "R2"
                     Said.Clear()
                     Find(Of Button)(shelves, "Button_DS4243_AddStack").PerformClick()
                     ' The refusal comes as a message telling the user to save, close and reopen
                     ' the project.
                     Assert.Equal({"Unable to save the Stack, Save the project, Close and reopen. If the problem persists, please contact Synergy support team"}, Said)
                     ' The shelves are still in cabinet 1 at slots 38 and 34, as before the edit.
                     Assert.Equal({"10 in 1/38", "11 in 1/34"}, stack.GetDiskShelfRows().Select(Function(d) d.ShelfID & " in " & d.Cabinet & "/" & d.CabinetSlot))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' Dropping a whole stack on the unassigned group removes the stack and puts its shelves in
    ''' that group.
    ''' </summary>
    <Fact>
    Public Sub StackDraggedOntoUnassignedShelvesLeavesItsShelvesThere()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfDrag")
                     AddCluster(window, "fas1", "fas2")
                     AddShelves(window, 1)
                     Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
                     Answers("Delete Shelf Stack") = Sub(f) f.DialogResult = DialogResult.Yes
                     tree.SelectedNode = tree.Nodes(0).Nodes(0)
                     ' Yes keeps the first shelf, now without a stack, so the unassigned group
                     ' exists before the drag.
                     Invoke(shelfTree, "DeleteStackHandler", Nothing, EventArgs.Empty)
                     AddShelves(window, 2)

                     Dim stackNode As TreeNodeAdv = tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text.StartsWith("Stack"))
                     Dim unassigned As TreeNodeAdv = tree.Nodes(0).Nodes.Cast(Of TreeNodeAdv).Single(Function(n) n.Text = "Unassigned Shelves")
                     ' DragNode reports Move as the drop effect, with index 0 as the drop
                     ' position.
                     Assert.Equal(DragDropEffects.Move, DragNode(window, stackNode, unassigned, 0))
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     Assert.Equal(0, ds.ShelfStack.Count)
                     ' A StackID of −1 marks a shelf that belongs to no stack.
                     Assert.All(ds.DiskShelf, Sub(d) Assert.Equal(-1, d.StackID))
                     Assert.Equal({"Unassigned Shelves"}, Texts(tree.Nodes(0).Nodes))
                     ' 1 earlier shelf + 2 dragged ones = 3 under the group.
                     Assert.Equal(3, unassigned.Nodes.Count)
                 Finally
                     Answers.Remove("Delete Shelf Stack")
                     window.Close()
                 End Try
             End Sub)
    End Sub

    ''' <summary>
    ''' The shelf editor's initiator-port tree drops a port when its row is deleted.
    ''' </summary>
    <Fact>
    Public Sub DeletedInitiatorPortLeavesTheShelfEditorsPortTree()
        OnUi(Sub()
                 Dim window As frmMain = StartWindow()
                 Try
                     NewDesign(window, "ShelfPorts")
                     AddCluster(window, "fas1", "fas2")
                     Dim shelfTree As Control = Find(Of Control)(window, "UserControl_DiskShelfTree1")
                     Dim tree As TreeViewAdv = Find(Of TreeViewAdv)(shelfTree, "TreeViewAdv1")
                     tree.SelectedNode = tree.Nodes(0)
                     ' Adding a stack opens the shelf editor, which fills its primary
                     ' initiator-port tree.
                     Invoke(shelfTree, "AddStackHandler", Nothing, EventArgs.Empty)
                     Dim ports As TreeViewAdv = Find(Of TreeViewAdv)(Find(Of Control)(window, "UserControl_DiskShelves_v31"), "TreeViewAdv_PrimaryInitPorts")
                     Dim ds As FilerDataSet = Design(window).FilerDS
                     ' DataTable.Select filters with a text expression. Indexing (0) throws if
                     ' fas1 has no initiator port, so the cluster must supply at least one.
                     Dim port As FilerDataSet.FilerPortRow = CType(ds.FilerPort.Select("PortMode = 'Initiator' AND FilerID = " & ds.Filer.Single(Function(f) f.Hostname = "fas1").FilerID)(0), FilerDataSet.FilerPortRow)
                     ' An unused port is labelled "<name> - Empty".
                     Dim label As String = port.PortName & " - Empty"
                     Assert.Contains(label, Texts(ports.Nodes))
                     ' The port's row deleted, as when its card is taken out, leaves the tree.
                     port.Delete()
                     Assert.DoesNotContain(label, Texts(ports.Nodes))
                 Finally
                     window.Close()
                 End Try
             End Sub)
    End Sub

End Class
