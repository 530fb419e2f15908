Imports CalreRix
Imports CalreRix.FilerDataSet
Imports Syncfusion.Windows.Forms.Tools
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms

Partial Public Class UserControl_DiskShelves_v2
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Updated is raised with Nothing as its event args, only after an unmap changed at least one
    ''' shelf stack row.
    ''' </summary>
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)


    ' -- Synchronize combobox state with datasets 
    Private Sub ComboBox_DiskType_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_DiskType_1.SelectedIndexChanged, _
           ComboBox_DiskType_2.SelectedIndexChanged, _
           ComboBox_DiskType_3.SelectedIndexChanged, _
           ComboBox_DiskType_4.SelectedIndexChanged, _
           ComboBox_DiskType_5.SelectedIndexChanged, _
           ComboBox_DiskType_6.SelectedIndexChanged

        ' The collision check runs even when the selection was cleared, so warning icons go away
        ' once a shelf no longer has a drive type.
        SlotCollisionCheck()
        Dim s As ComboBox = CType(sender, ComboBox)
        ' Clearing a shelf sets SelectedIndex to -1, so SelectedItem is Nothing and updateMe is
        ' skipped here; the clear-shelf buttons call updateMe themselves for that case.
        If (s.SelectedItem IsNot Nothing) Then
            updateMe()
        End If
    End Sub

    Private Sub myShelfStackTable_ShelfStackRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowChanged
        ' Delete and Commit actions are skipped; deletions are handled in the RowDeleting handler
        ' before the row is gone.
        If Not (e.Action = Data.DataRowAction.Delete) And Not (e.Action = Data.DataRowAction.Commit) Then
            'Ignore changes on clusters that are not currently selected
            If (e.Row.ClusterID = ComboBox_Controllers.SelectedValue) Then
                ' The list is emptied first, so PopulateStackList refills it rather than adding to
                ' the old entries.
                ListBox_StackList.Items.Clear()
                PopulateStackList()

                ' A visible switch-port tree marks a switch-attached cluster; otherwise the stacks
                ' hang off controller initiator ports, and those trees are rebuilt instead.
                If TreeViewAdv_SwitchPorts_A.Visible = True Then
                    populateSwitchPorts(e.Row.ClusterID)
                Else
                    populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
                    If partnerID > -1 Then
                        populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
                    End If

                End If
            End If
        End If
    End Sub
    Private Sub myShelfStackTable_ShelfStackRowdeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowDeleting

        ' Comparing against the controller combo's SelectedValue limits the work to the cluster on
        ' screen.
        If (e.Row.ClusterID = ComboBox_Controllers.SelectedValue) Then
            'Ignore changes on clusters that are not currently selected
            If (e.Row.StackID = currentStackID) Then
                'User has just deleted the item that is currently selected.. change the mode
                currentStackID = -1
                ' Once the edited stack is gone, the shelf inputs and the save mode go back to
                ' adding a new stack, keeping currentStackID = -1 consistent with what the form
                ' shows.
                clearDiskTypes()
                updateMode = ASPEN_Util.SaveMode.Save
                ASPEN_Util.UpdateSaveButton(Button_AddStack, updateMode, SaveButtonAppendStr)
            End If

            ' Port trees are rebuilt before the list, so the mapping of the deleted stack drops
            ' off the port view.
            If TreeViewAdv_SwitchPorts_A.Visible = True Then
                populateSwitchPorts(e.Row.ClusterID)
            Else
                populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
                If partnerID > -1 Then
                    populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
                End If
            End If

            ListBox_StackList.Items.Clear()
            ' The deleted stack's ID is passed because the row still exists while the RowDeleting
            ' event is being raised.
            PopulateStackList(e.Row.StackID)
        End If

    End Sub

    Private Sub myFilerPortTable_RowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowChanged
        ' Only Add and Change actions refresh; the tree to rebuild is picked by the port's
        ' FilerID, and ports of any other filer are ignored.
        If e.Action = Data.DataRowAction.Change Or e.Action = Data.DataRowAction.Add Then
            If e.Row.FilerID = primaryID Then
                populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
            ElseIf e.Row.FilerID = partnerID Then
                populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
            End If
        End If
    End Sub


    Private Sub Button_ClearShelf1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf1.Click
        ' Setting the index to -1 raises SelectedIndexChanged, which re-runs the collision check;
        ' updateMe is called here because that handler skips it for an empty selection. The same
        ' holds for the other five clear buttons.
        ComboBox_DiskType_1.SelectedIndex = -1
        updateMe()
    End Sub

    Private Sub Button_ClearShelf2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf2.Click
        ComboBox_DiskType_2.SelectedIndex = -1
        updateMe()
    End Sub

    Private Sub Button_ClearShelf3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf3.Click
        ComboBox_DiskType_3.SelectedIndex = -1
        updateMe()
    End Sub

    Private Sub Button_ClearShelf4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf4.Click
        ComboBox_DiskType_4.SelectedIndex = -1
        updateMe()
    End Sub

    Private Sub Button_ClearShelf5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf5.Click
        ComboBox_DiskType_5.SelectedIndex = -1
        updateMe()
    End Sub

    Private Sub Button_ClearShelf6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearShelf6.Click
        ComboBox_DiskType_6.SelectedIndex = -1
        updateMe()
    End Sub



    Public Sub SetStatus()
        If ComboBox_Controllers.SelectedItem IsNot Nothing Then

            ' A non-negative currentStackID means an existing stack is being edited, and its row
            ' is looked up to show its StackNumber; -1 means a new stack is being added.
            If currentStackID >= 0 Then
                Dim aSRow As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(currentStackID)
                Label_Status.Text = "Status: Editing Stack" & aSRow.StackNumber & " on " & currentClusterName
            Else
                Label_Status.Text = "Status: Adding new Shelf Stack onto " & currentClusterName
            End If
            ' The tooltip repeats the label text so the full status can be read even if the label
            ' cuts it off.
            ToolTip1.SetToolTip(Label_Status, Label_Status.Text)
        End If
    End Sub
    Private Sub UpdateRAWSpace()
        Dim rawSpace As Long = 0
        If ComboBox_Controllers.SelectedValue IsNot Nothing Then
            ' The cluster's total raw capacity comes already formatted as text from the helper,
            ' keyed by the selected cluster ID.
            TextBox_RAWSpace.Text = helper.getClusterRAWSpaceInFormattedStr_TB(ComboBox_Controllers.SelectedValue)
        End If
    End Sub

    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        ' The selection is cleared after the base handler has run, so no stale stack ID outlives
        ' the closed project.
        currentStackID = -1
    End Sub
    Private Sub TreeViewAdv_PrimaryInitPorts_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_PrimaryInitPorts.MouseUp, TreeViewAdv_PartnerInitPorts.MouseUp, TreeViewAdv_SwitchPorts_A.MouseUp, TreeViewAdv_SwitchPorts_B.MouseUp
        ' The handler serves all four port trees, so the sender is checked and cast once and then
        ' used for both the hit test and the menu choice.
        If Not TypeOf sender Is TreeViewAdv Then
            Exit Sub
        End If
        Dim sender_tree As TreeViewAdv = DirectCast(sender, TreeViewAdv)

        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim Node As TreeNodeAdv
            Dim ClickPoint As Point
            Dim LocalPoint As Point
            Dim cxtMenu As New System.Windows.Forms.ContextMenu


            ' Find the current node
            ClickPoint = New Point(e.X, e.Y)
            Node = sender_tree.GetNodeAtPoint(ClickPoint)
            If Node IsNot Nothing AndAlso Not Node.Equals(sender_tree.SelectedNode) Then
                sender_tree.SelectedNode = Node
            End If

            ' The click point is relative to the tree, but the menu is shown relative to this
            ' control, so it goes to screen coordinates and back into this control's client
            ' coordinates.
            LocalPoint = sender_tree.PointToScreen(ClickPoint)
            LocalPoint = Me.PointToClient(LocalPoint)

            ' Clear & populate a context menu
            cxtMenu.MenuItems.Clear()
            ' The menu action is chosen by matching the tree's Name string, so renaming a tree
            ' control stops its menu from getting an item.
            If sender_tree.Name = "TreeViewAdv_PrimaryInitPorts" Then
                cxtMenu.MenuItems.Add("Unmap Initiator", New System.EventHandler(AddressOf UnmapHandler_Primary))
            ElseIf sender_tree.Name = "TreeViewAdv_PartnerInitPorts" Then
                cxtMenu.MenuItems.Add("Unmap Initiator", New System.EventHandler(AddressOf UnmapHandler_Partner))
            ElseIf sender_tree.Name = "TreeViewAdv_SwitchPorts_A" Then
                cxtMenu.MenuItems.Add("Unmap Stack", New System.EventHandler(AddressOf UnmapHandler_FMCSwitch12))
            ElseIf sender_tree.Name = "TreeViewAdv_SwitchPorts_B" Then
                cxtMenu.MenuItems.Add("Unmap Stack", New System.EventHandler(AddressOf UnmapHandler_FMCSwitch34))
            End If

            cxtMenu.Show(Me, LocalPoint)

        End If

    End Sub

    ''' <summary>
    ''' The four unmap handlers only bind a menu item to the matching tree; the initiator trees use
    ''' UnmapStackPort and the switch trees use UnmapStackWithFSPort.
    ''' </summary>
    Private Sub UnmapHandler_Primary(ByVal sender As Object, ByVal e As System.EventArgs)
        UnmapStackPort(TreeViewAdv_PrimaryInitPorts)
    End Sub
    Private Sub UnmapHandler_Partner(ByVal sender As Object, ByVal e As System.EventArgs)
        UnmapStackPort(TreeViewAdv_PartnerInitPorts)
    End Sub
    Private Sub UnmapHandler_FMCSwitch12(ByVal sender As Object, ByVal e As System.EventArgs)
        UnmapStackWithFSPort(TreeViewAdv_SwitchPorts_A)
    End Sub
    Private Sub UnmapHandler_FMCSwitch34(ByVal sender As Object, ByVal e As System.EventArgs)
        UnmapStackWithFSPort(TreeViewAdv_SwitchPorts_B)
    End Sub
    Private Sub UnmapStackPort(ByVal sender As TreeViewAdv)
        ' The port to unmap is the tree's selected node; its node ID is used as a FilerPort
        ' PortID.
        Dim aTN As TreeNodeAdv = sender.SelectedNode
        Dim selected_portid As Long = TreeUtils.GetNodeID(aTN)

        Dim any_rows_to_modify As Boolean = False
        'Remove any shelfstack to filer port links.

        FilerDS.FilerPort.FindByPortID(selected_portid).Used = 0
        FilerDS.FilerPort.AcceptChanges()

        'do a select statement looking for a row where either Inportid = selected_portid or OutPortID=selected_portid
        Dim PortRows() As System.Data.DataRow = FilerDS.ShelfStack.Select("InAFilerPortID=" & selected_portid & " Or InBFilerPortID=" & selected_portid & " Or OutAFilerPortID= " & selected_portid & " Or OutBFilerPortID=" & selected_portid)
        Dim index1 As Integer
        Dim aSSRow As FilerDataSet.ShelfStackRow
        For index1 = 0 To PortRows.Length - 1
            aSSRow = CType(PortRows(index1), FilerDataSet.ShelfStackRow)
            ' Unmapping a stack's A input also clears its B output, and unmapping the B input
            ' clears the A output. Example: a stack with InAFilerPortID 12 and OutBFilerPortID 15,
            ' unmapped on port 12, ends with InAFilerID, InAFilerPortID and OutBFilerPortID all at
            ' -1.
            If aSSRow.InAFilerPortID = selected_portid Then
                aSSRow.InAFilerID = -1
                aSSRow.InAFilerPortID = -1
                aSSRow.OutBFilerPortID = -1
                any_rows_to_modify = True
            End If
            If aSSRow.InBFilerPortID = selected_portid Then
                aSSRow.InBFilerID = -1
                aSSRow.InBFilerPortID = -1
                aSSRow.OutAFilerPortID = -1
                any_rows_to_modify = True
            End If
            ' A port used only as an output clears just that output column and leaves the inputs
            ' in place.
            If aSSRow.OutAFilerPortID = selected_portid Then
                aSSRow.OutAFilerPortID = -1
                any_rows_to_modify = True
            End If
            If aSSRow.OutBFilerPortID = selected_portid Then
                aSSRow.OutBFilerPortID = -1
                any_rows_to_modify = True
            End If
        Next

        ' Listeners are told only when at least one stack row changed, so unmapping a port no
        ' stack used raises no event.
        If any_rows_to_modify Then
            RaiseEvent Updated(Me, Nothing)
        End If

    End Sub

    Private Sub UnmapStackWithFSPort(ByVal sender As TreeViewAdv)
        Dim aTN As TreeNodeAdv = sender.SelectedNode
        Dim selected_portid As Long = TreeUtils.GetNodeID(aTN)
        Dim aFCSPRow As FilerDataSet.FCSwitchPortRow
        Dim selected_switchport_parentID As Long = -1
        Dim SwitchPort_Index As Integer = 0
        Dim any_rows_to_modify As Boolean = False

        ' The switch port row tells what the port is connected to; only a connection of type
        ' ShelfStack gives a stack ID, and any other kind leaves the ID at -1, so nothing is
        ' changed.
        aFCSPRow = FilerDS.FCSwitchPort.FindByPortID(selected_portid)
        If aFCSPRow.ConnectedItemType = SDS_Globals.NodeType.ShelfStack Then
            selected_switchport_parentID = aFCSPRow.ConnectedItemID
        End If

        If selected_switchport_parentID > -1 Then
            ' The switch port side of the link is cleared through the helper before the stack row
            ' is edited.
            helper.ClearFCSwitchPortConnection(selected_portid)

            Dim aSSRow As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(selected_switchport_parentID)
            ' The stack's filer link and switch port name are cleared inside one edit, and
            ' AcceptChanges then commits the row straight away, so afterwards it is not marked as
            ' modified.
            aSSRow.BeginEdit()
            aSSRow.InAFilerID = -1
            aSSRow.SwitchPortName = ""

            any_rows_to_modify = True
            aSSRow.EndEdit()
            aSSRow.AcceptChanges()
            If sender.Name = "TreeViewAdv_SwitchPorts_A" Then
                SwitchPort_Index = 2
            ElseIf sender.Name = "TreeViewAdv_SwitchPorts_B" Then
                SwitchPort_Index = 4

            End If

            If any_rows_to_modify Then
                RaiseEvent Updated(Me, Nothing)
            End If
        End If

    End Sub

    Private Sub showCabinetSelection(ByVal isGaldaLorCabinet As Boolean)
        ' A true value shows the numeric cabinet pickers and hides the free-text cabinet boxes,
        ' and false does the reverse, so each shelf always has exactly one cabinet input visible.
        If isGaldaLorCabinet = True Then
            RB_CabinetType.Text = "GaldaLor Cabinet"
            NumericUpDown_Cabinet_1.Visible = True
            NumericUpDown_Cabinet_2.Visible = True
            NumericUpDown_Cabinet_3.Visible = True
            NumericUpDown_Cabinet_4.Visible = True
            NumericUpDown_Cabinet_5.Visible = True
            NumericUpDown_Cabinet_6.Visible = True

            TextBox_cabinet1.Visible = False
            TextBox_cabinet2.Visible = False
            TextBox_cabinet3.Visible = False
            TextBox_cabinet4.Visible = False
            TextBox_cabinet5.Visible = False
            TextBox_cabinet6.Visible = False
        Else
            RB_CabinetType.Text = "3rd Party Cabinet"
            NumericUpDown_Cabinet_1.Visible = False
            NumericUpDown_Cabinet_2.Visible = False
            NumericUpDown_Cabinet_3.Visible = False
            NumericUpDown_Cabinet_4.Visible = False
            NumericUpDown_Cabinet_5.Visible = False
            NumericUpDown_Cabinet_6.Visible = False

            TextBox_cabinet1.Visible = True
            TextBox_cabinet2.Visible = True
            TextBox_cabinet3.Visible = True
            TextBox_cabinet4.Visible = True
            TextBox_cabinet5.Visible = True
            TextBox_cabinet6.Visible = True
        End If

    End Sub

    Private Sub TextBox_cabinet1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet1.TextChanged
        ' Each edit to a cabinet text box is pushed through updateMe at once, one call per
        ' keystroke.
        updateMe()
    End Sub

    Private Sub TextBox_cabinet2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet2.TextChanged
        updateMe()
    End Sub

    Private Sub TextBox_cabinet3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet3.TextChanged
        updateMe()
    End Sub

    Private Sub TextBox_cabinet4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet4.TextChanged
        updateMe()
    End Sub

    Private Sub TextBox_cabinet5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet5.TextChanged
        updateMe()
    End Sub

    Private Sub TextBox_cabinet6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_cabinet6.TextChanged
        updateMe()
    End Sub

    Private Sub RadioButton_Location_A_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Location_A.CheckedChanged
        updateMe()
    End Sub


    Private Sub populateSwitchPorts(ByVal clusterid As Integer)
        ' Of the cluster's switches, only switch 1 fills tree A and switch 3 fills tree B;
        ' switches with any other number are skipped.
        Dim ClusterSwitchRows() As FilerDataSet.FMCLusterSwitchRow = CType(FilerDS.FMCLusterSwitch.Select("clusterid=" & clusterid), FilerDataSet.FMCLusterSwitchRow())
        Dim aFMCLusterSwitchRow As FilerDataSet.FMCLusterSwitchRow

        Dim switchportrows() As FilerDataSet.FCSwitchPortRow

        Dim atree As TreeViewAdv
        Dim aFMCSPRow As FilerDataSet.FCSwitchPortRow
        Dim nodetext As String
        Dim connected_switchport_name As String

        For Each aFMCLusterSwitchRow In ClusterSwitchRows
            If aFMCLusterSwitchRow.SwitchNumber = 1 Or aFMCLusterSwitchRow.SwitchNumber = 3 Then
                If aFMCLusterSwitchRow.SwitchNumber = 1 Then
                    atree = TreeViewAdv_SwitchPorts_A
                Else
                    atree = TreeViewAdv_SwitchPorts_B
                End If

                ' The tree is emptied before refilling, so a rebuild after a row change does not
                ' duplicate nodes.
                atree.Nodes.Clear()
                switchportrows = CType(FilerDS.FCSwitchPort.Select("switchID=" & aFMCLusterSwitchRow.SwitchID), FilerDataSet.FCSwitchPortRow())
                For Each aFMCSPRow In switchportrows
                    ' Only ports with a Name of 3 or higher, except 4, are listed; for numeric
                    ' names 1 to 8, this shows ports 3, 5, 6, 7 and 8.
                    If aFMCSPRow.Name >= 3 And aFMCSPRow.Name <> 4 Then
                        nodetext = "Port " & aFMCSPRow.Name
                        connected_switchport_name = helper.MakeConnectedItemName(aFMCSPRow)

                        ' When the port is connected, the node text becomes "Port N - connected
                        ' name", and a port with an empty connected name shows just "Port N".
                        If connected_switchport_name <> "" Then
                            nodetext = nodetext & " - " & connected_switchport_name
                        End If

                        ' Each node stores the switch port's PortID, which UnmapStackWithFSPort
                        ' reads back from the selected node to find the FCSwitchPort row.
                        TreeUtils.AddNodeToTree(nodetext, aFMCSPRow.PortID, NodeType.FCSwitchPort, -1, CType(-1, SDS_Globals.NodeType), atree, -1, True)
                    End If
                Next
            End If
        Next


    End Sub

    Private Sub myFilerPortTable_FilerPortRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowDeleting
        ' Unlike the RowChanged handler, a deletion always refreshes the tree of the filer that
        ' owns the port.
        If e.Row.FilerID = primaryID Then
            populateInitPort(primaryID, TreeViewAdv_PrimaryInitPorts)
        ElseIf e.Row.FilerID = partnerID Then
            populateInitPort(partnerID, TreeViewAdv_PartnerInitPorts)
        End If
    End Sub



    Private Sub UserControl_DiskShelves_v2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCabinetSlotProperties()
    End Sub


    Public Sub setCabinetSlotProperties()
        ' Only shelves with no drive type are reset to the start offset, so a shelf already set up
        ' keeps its slot.
        If ComboBox_DiskType_1.SelectedItem Is Nothing Then
            NumericUpDown_Slot_1.Value = startOffSet
        End If
        If ComboBox_DiskType_2.SelectedItem Is Nothing Then
            NumericUpDown_Slot_2.Value = startOffSet
        End If
        If ComboBox_DiskType_3.SelectedItem Is Nothing Then
            NumericUpDown_Slot_3.Value = startOffSet
        End If
        If ComboBox_DiskType_4.SelectedItem Is Nothing Then
            NumericUpDown_Slot_4.Value = startOffSet
        End If
        If ComboBox_DiskType_5.SelectedItem Is Nothing Then
            NumericUpDown_Slot_5.Value = startOffSet
        End If
        If ComboBox_DiskType_6.SelectedItem Is Nothing Then
            NumericUpDown_Slot_6.Value = startOffSet
        End If

        NumericUpDown_Slot_1.Increment = increment
        NumericUpDown_Slot_2.Increment = increment
        NumericUpDown_Slot_3.Increment = increment
        NumericUpDown_Slot_4.Increment = increment
        NumericUpDown_Slot_5.Increment = increment
        NumericUpDown_Slot_6.Increment = increment
    End Sub
    Private Function SlotCollisionCheck() As Boolean
        ErrorProvider2.Clear()
        Dim foundCollision As Boolean = False
        ' The selected cluster ID must be above -1 before any shelf is compared.
        Dim aClusterID As Long = ComboBox_Controllers.SelectedValue
        If aClusterID > -1 Then

            Dim cab_index As Long, cab_index2 As Long
            Dim CabinetNumber1 As Long, Cabinet1Slot As Long
            Dim Cabinet2Slot As Long, CabinetNumber2 As Long
            For cab_index = 1 To 6
                If CabinetSlots(cab_index) IsNot Nothing Then
                    If CabinetNumbers(cab_index) IsNot Nothing Then
                        ' Slot and cabinet values are read as Int64, so the comparison below is
                        ' exact integer equality.
                        Cabinet1Slot = Convert.ToInt64(CabinetSlots(cab_index).Value)
                        CabinetNumber1 = Convert.ToInt64(CabinetNumbers(cab_index).Value)
                        ' A shelf without a drive type takes no part in the check, and any error
                        ' left on its cabinet and slot controls is cleared.
                        If DiskTypes(cab_index).SelectedIndex >= 0 Then
                            'Loop through all other cabinets
                            For cab_index2 = 2 To 6
                                'Ignore undefined combos, and self comparisons
                                If DiskTypes(cab_index2).SelectedIndex >= 0 Then
                                    If CabinetSlots(cab_index2) IsNot Nothing Then
                                        If CabinetNumbers(cab_index2) IsNot Nothing Then
                                            ' Two shelves are compared only when they are
                                            ' different shelves, whatever their drive types.
                                            ' Example: shelves 1 and 3 both with the same type in
                                            ' cabinet 2, slot 5, get the collision icon on both
                                            ' slot controls.
                                            If (cab_index <> cab_index2) Then
                                                Cabinet2Slot = Convert.ToInt64(CabinetSlots(cab_index2).Value)
                                                CabinetNumber2 = Convert.ToInt64(CabinetNumbers(cab_index2).Value)
                                                If Cabinet2Slot = Cabinet1Slot And CabinetNumber1 = CabinetNumber2 Then
                                                    ErrorProvider2.SetError(CabinetSlots(cab_index), "Cabinet Slot Position Collision")
                                                    ErrorProvider2.SetError(CabinetSlots(cab_index2), "Cabinet Slot Position Collision")
                                                    ' The 32-pixel padding moves the error icon clear of
                                                    ' the slot control it marks.
                                                    ErrorProvider2.SetIconPadding(CabinetSlots(cab_index), 32)
                                                    ErrorProvider2.SetIconPadding(CabinetSlots(cab_index2), 32)
                                                    ' The check stops at the first colliding pair, so at
                                                    ' most two slot controls are flagged at once.
                                                    Return True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                            Next
                        Else
                            ErrorProvider2.SetError(CabinetNumbers(cab_index), "")
                            ErrorProvider2.SetError(CabinetSlots(cab_index), "")
                        End If
                    End If
                End If

            Next

        End If

        Return foundCollision
    End Function

End Class
