Imports CalreRix
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class UserControl_DiskShelves_v3
    Inherits SDSBaseUserControl


    ''' <summary>
    ''' Handles a port label ("In A", "In B", "Out A" or "Out B") dropped on a node of either
    ''' controller port tree. It checks that the port family suits the selected stack type, then
    ''' writes the port into the matching slot of the stack row. It can also cable the same-named
    ''' port on the other controller, marks the ports used, commits both tables and rebuilds the
    ''' trees. Updated is raised unless the port check rejects the drop, so it is also raised when
    ''' the payload is not a Label.
    ''' </summary>
    Private Sub TreeViewAdv_InitPorts_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeViewAdv_PrimaryInitPorts.DragDrop, TreeViewAdv_PartnerInitPorts.DragDrop
        Dim existingFiler As Integer
        Dim existingPartner As Integer
        ' Only a Label payload is processed. The format key is the full type name, and False turns
        ' off format conversion so that no other data format matches.
        If e.Data.GetDataPresent(GetType(Label).ToString, False) Then
            Dim tvaSender As TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
            ' e.X and e.Y are screen coordinates, so they are converted to the tree's client space
            ' before hit-testing for the node under the cursor.
            Dim oPoint As System.Drawing.Point = tvaSender.PointToClient(New Point(e.X, e.Y))
            Dim tvnDragNode As TreeNodeAdv = tvaSender.GetNodeAtPoint(oPoint)

            ' The node is not null-checked here. Windows Forms raises DragDrop only when the last
            ' DragOver effect was not None, and the DragOver handler sets Copy only over a
            ' non-null node that isDroppable accepts.
            Dim portID As Object = TreeUtils.GetNodeID(tvnDragNode)
            ' Assumes a stack is selected. InOutPortLabel_MouseDown only starts a port-label drag
            ' when ListBox_StackList has a selection.
            Dim selectedStack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)
            Dim stackRow As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(selectedStack.stackID)

            Dim portRow As FilerDataSet.FilerPortRow = FilerDS.FilerPort.FindByPortID(CInt(portID))

            ' Stacks of the four listed types accept only ports whose type starts with "SAS", and
            ' every other stack type accepts only non-SAS ports. On a mismatch the user sees a
            ' message and the node DragOver turned blue is set back to black. The handler then
            ' exits before any row is edited or Updated is raised.
            If stackRow.StackType = "DS4243" Or stackRow.StackType = "DS2246" _
            Or stackRow.StackType = "DS4486" Or stackRow.StackType = "DS4246" _
            Then
                If portRow.PortType Like "SAS*" Then
                    'if cool then dont do anything
                Else
                    MsgBox(stackRow.StackType & " stack can not mapped with " & portRow.PortType & " port")
                    tvnDragNode.TextColor = Color.Black
                    Exit Sub
                End If
            Else
                If portRow.PortType Like "SAS*" Then
                    MsgBox(stackRow.StackType & " stack can not mapped with " & portRow.PortType & " port")
                    tvnDragNode.TextColor = Color.Black
                    Exit Sub
                End If
            End If


            ' existingFiler is the controller whose tree took the drop, and existingPartner is the
            ' other one. When partnerID is -1 (no partner), the "> -1" tests below skip every tie
            ' branch.
            If tvaSender Is TreeViewAdv_PrimaryInitPorts Then
                existingFiler = CInt(primaryID)
                existingPartner = CInt(partnerID)
            Else
                existingFiler = CInt(partnerID)
                existingPartner = CInt(primaryID)
            End If


            ' BeginEdit defers the row's change events and constraint checks until EndEdit, so all
            ' slot columns change together.
            stackRow.BeginEdit()

            'Get type of port to be assigned
            Dim tag As String = DirectCast(e.Data.GetData(GetType(Label)), Label).Text

            If tag = "In A" Then
                'First, if there is already a portid, reset the FilerPort row to unused
                If stackRow.InAFilerPortID > -1 Then
                    helper.setFilerPortStatus(stackRow.InAFilerPortID, False)
                End If
                'add new porot info to stackrow
                stackRow.InAFilerID = existingFiler
                stackRow.InAFilerPortID = CInt(portID)

                ' With CheckBox_TieA checked and a partner present, the port with the same name on
                ' the partner goes into the opposite In slot, and only if that port is not yet
                ' used. Single quotes in the name are doubled for the Select filter. Example:
                ' dropping "In A" on primary port X looks up port X on the partner and stores it
                ' as In B.
                If CheckBox_TieA.Checked And existingPartner > -1 Then
                    Dim otherPort() As FilerDataSet.FilerPortRow = FilerDS.FilerPort.Select("filerid = " & existingPartner & " And portname='" & Replace(portRow.PortName, "'", "''") & "'")
                    If otherPort.Length > 0 Then
                        'port in Filer 2 has not been connected.
                        If otherPort(0).Used = False Then
                            stackRow.InBFilerID = existingPartner
                            If stackRow.InBFilerPortID > -1 Then
                                ' The In B slot's previous port is released before it is
                                ' overwritten by the partner port, as for the dropped slot above.
                                helper.setFilerPortStatus(stackRow.InBFilerPortID, False)
                            End If
                            stackRow.InBFilerPortID = otherPort(0).PortID
                            ' The partner port is flagged used directly on its row. The dropped
                            ' port is flagged after the edit block, whichever branch ran.
                            otherPort(0).Used = True
                            Me.Label_OutAPort.Enabled = True
                        End If
                    End If
                End If
                ' Assigning In A makes the Out B label draggable, and the In B branch below
                ' enables Out A in the same crossed way.
                Me.Label_OutBPort.Enabled = True

            ElseIf tag = "In B" Then
                ' Mirror of the In A branch with the A and B slots swapped: the dropped port fills
                ' In B, and a tied partner port fills In A.
                If stackRow.InBFilerPortID > -1 Then
                    helper.setFilerPortStatus(stackRow.InBFilerPortID, False)
                End If

                'add new porot info to stackrow
                stackRow.InBFilerID = existingFiler
                stackRow.InBFilerPortID = CInt(portID)

                ' The tie for In B also uses CheckBox_TieA, so one checkbox governs both In slots.
                If CheckBox_TieA.Checked And existingPartner > -1 Then
                    Dim otherPort() As FilerDataSet.FilerPortRow = FilerDS.FilerPort.Select("filerid = " & existingPartner & " And portname='" & Replace(portRow.PortName, "'", "''") & "'")
                    If otherPort.Length > 0 Then
                        'port in Filer 2 has not been connected.
                        If otherPort(0).Used = False Then
                            stackRow.InAFilerID = existingPartner
                            If stackRow.InAFilerPortID > -1 Then
                                helper.setFilerPortStatus(stackRow.InAFilerPortID, False)
                            End If
                            stackRow.InAFilerPortID = otherPort(0).PortID
                            otherPort(0).Used = True
                            Me.Label_OutBPort.Enabled = True
                        End If
                    End If
                End If
                Me.Label_OutAPort.Enabled = True

            ElseIf tag = "Out A" Then
                ' Out slots store only a port ID. No filer ID column is written for them, unlike
                ' the In slots.
                If stackRow.OutAFilerPortID > -1 Then
                    helper.setFilerPortStatus(stackRow.OutAFilerPortID, False)
                End If
                stackRow.OutAFilerPortID = CInt(portID)
                ' CheckBox_TieBPorts controls tying for the Out slots. A free same-named port on
                ' the partner fills the opposite Out slot, and that slot's previous port is
                ' released first.
                If CheckBox_TieBPorts.Checked And existingPartner > -1 Then
                    Dim otherPort() As FilerDataSet.FilerPortRow = FilerDS.FilerPort.Select("filerid = " & existingPartner & " And portname='" & Replace(portRow.PortName, "'", "''") & "'")
                    If otherPort.Length > 0 Then
                        'port in Filer 2 has not been connected.
                        If otherPort(0).Used = False Then
                            If stackRow.OutBFilerPortID > -1 Then
                                helper.setFilerPortStatus(stackRow.OutBFilerPortID, False)
                            End If
                            stackRow.OutBFilerPortID = otherPort(0).PortID
                            otherPort(0).Used = True
                        End If
                    End If
                End If

            ElseIf tag = "Out B" Then
                ' Mirror of the Out A branch: the dropped port fills Out B, and a tied partner
                ' port fills Out A.
                If stackRow.OutBFilerPortID > -1 Then
                    helper.setFilerPortStatus(stackRow.OutBFilerPortID, False)
                End If
                stackRow.OutBFilerPortID = CInt(portID)
                If CheckBox_TieBPorts.Checked And existingPartner > -1 Then
                    Dim otherPort() As FilerDataSet.FilerPortRow = FilerDS.FilerPort.Select("filerid = " & existingPartner & " And portname='" & Replace(portRow.PortName, "'", "''") & "'")
                    If otherPort.Length > 0 Then
                        'port in Filer 2 has not been connected.
                        If otherPort(0).Used = False Then
                            If stackRow.OutAFilerPortID > -1 Then
                                helper.setFilerPortStatus(stackRow.OutAFilerPortID, False)
                            End If
                            stackRow.OutAFilerPortID = otherPort(0).PortID
                            otherPort(0).Used = True
                        End If
                    End If
                End If
            End If

            ' Ends the deferred edit, so the row's change events and constraint checks run once
            ' for all slot changes.
            stackRow.EndEdit()

            ' The dropped port is marked used even when the label text matched none of the four
            ' slots. AcceptChanges then commits both tables, so every edit above becomes the rows'
            ' original values with no pending row state.
            portRow.Used = True
            FilerDS.ShelfStack.AcceptChanges()
            FilerDS.FilerPort.AcceptChanges()
            ' Both trees are rebuilt from the committed data so that used ports and node colours
            ' refresh. The partner tree is rebuilt only when there is a partner.
            populateInitPort(CInt(primaryID), TreeViewAdv_PrimaryInitPorts)
            If partnerID > -1 Then populateInitPort(CInt(partnerID), TreeViewAdv_PartnerInitPorts)

        End If

        ' Raised for any Label drop that passed the port check and for drops carrying other data,
        ' so listeners cannot tell whether anything changed.
        RaiseEvent Updated(Me, Nothing)

    End Sub


    'Callback under dropping connect to node
    Private Sub TreeViewAdv_SwitchPorts_DragDrop(ByVal sender As System.Object, ByVal e As DragEventArgs) Handles TreeViewAdv_SwitchPorts_A.DragDrop, TreeViewAdv_SwitchPorts_B.DragDrop
        ' Handles a drop on a switch port node and connects the selected stack to that port. It
        ' then also connects the stack to the same-named port on the cluster switch matching this
        ' fabric's switch number. The payload type is never checked, so any drop that DragOver
        ' allowed is processed.
        Dim senderTV As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        Dim tnSender As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim filerID As Long
        Dim switchnumber As Integer
        Dim oPoint As System.Drawing.Point = senderTV.PointToClient(New Point(e.X, e.Y))
        tnSender = senderTV.GetNodeAtPoint(oPoint)
        Dim switchfabricrow As FilerDataSet.FCSwitchPortRow, shelfswitchrow As FilerDataSet.FCSwitchPortRow
        ' Nothing happens, and Updated is not raised, unless there is a node under the cursor and
        ' a stack is selected.
        If tnSender IsNot Nothing And ListBox_StackList.SelectedItem IsNot Nothing Then
            Dim portnodeid As Object = TreeUtils.GetNodeID(tnSender)
            switchfabricrow = FilerDS.FCSwitchPort.FindByPortID(CInt(portnodeid))
            ' Tree A maps to the primary controller with switch number 2, and tree B to the
            ' partner with switch number 4. A sender matching neither leaves both values at their
            ' default of 0.
            If senderTV Is TreeViewAdv_SwitchPorts_A Then
                filerID = primaryID
                switchnumber = 2

            ElseIf senderTV Is TreeViewAdv_SwitchPorts_B Then
                filerID = partnerID
                switchnumber = 4
            End If
            Dim selectedStack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)
            Dim row As FilerDataSet.ShelfStackRow = FilerDS.ShelfStack.FindByStackID(selectedStack.stackID)
            row.BeginEdit()
            ' Only InAFilerID and SwitchPortName are written to the stack row. The row is
            ' committed before any switch connection is made.
            row.InAFilerID = CInt(filerID)
            row.SwitchPortName = switchfabricrow.Name
            row.EndEdit()
            FilerDS.ShelfStack.AcceptChanges()
            ' The first connection links the dropped port to the stack through the DISKSHELFID
            ' node type.
            helper.MakeSwitchPortConnection(switchfabricrow.PortID, CalreRix.SDS_Globals.NodeType.DISKSHELFID, row.StackID)
            Try
                ' Finds the cluster switch for this cluster and switch number, then the port on
                ' that switch with the same name as the dropped port. If either Select returns no
                ' rows, indexing (0) throws, and the empty Catch skips the second connection
                ' without any message.
                Dim flbrow As FilerDataSet.FMCLusterSwitchRow = CType(FilerDS.FMCLusterSwitch.Select("clusterid=" & clusterID & " And switchnumber=" & switchnumber)(0), FilerDataSet.FMCLusterSwitchRow)
                shelfswitchrow = CType(FilerDS.FCSwitchPort.Select("switchid=" & flbrow.SwitchID & " And name='" & Replace(switchfabricrow.Name, "'", "''") & "'")(0), FilerDataSet.FCSwitchPortRow)
                If shelfswitchrow IsNot Nothing Then
                    helper.MakeSwitchPortConnection(shelfswitchrow.PortID, CalreRix.SDS_Globals.NodeType.DISKSHELFID, row.StackID)
                End If
            Catch ex As Exception
            End Try
            ' Commits the port changes from both MakeSwitchPortConnection calls, then rebuilds the
            ' switch trees for the current cluster.
            FilerDS.FCSwitchPort.AcceptChanges()
            populateSwitchPorts(CInt(clusterID))
            RaiseEvent Updated(Me, Nothing)


        End If

    End Sub


    ''' <summary>
    ''' Gives visual feedback while a label is dragged over a controller port tree. Copy is allowed,
    ''' and the node turns blue, only when isDroppable accepts that node for the selected stack and
    ''' the label text. lastNode remembers the highlighted node, so moving to a different node turns
    ''' the previous one black again. Any exception ends the handler silently.
    ''' </summary>
    Private Sub TreeViewAdvInitPorts_DragOver(ByVal sender As System.Object, ByVal e As DragEventArgs) Handles TreeViewAdv_PrimaryInitPorts.DragOver, TreeViewAdv_PartnerInitPorts.DragOver
        Dim oPoint As System.Drawing.Point
        Dim tvnDragNode As TreeNodeAdv
        Dim tvaSender As TreeViewAdv
        Dim tag As String

        Try
            ' GetData returns Nothing when the payload holds no Label, and DirectCast passes
            ' Nothing through, which leads to the None branch.
            Dim sourceLabel As Label = DirectCast(e.Data.GetData(GetType(Label)), Label)

            If Not sourceLabel Is Nothing Then
                tvaSender = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
                oPoint = tvaSender.PointToClient(New Point(e.X, e.Y))
                tvnDragNode = tvaSender.GetNodeAtPoint(oPoint)
                tag = DirectCast(e.Data.GetData(GetType(Label)), Label).Text

                ' AndAlso keeps isDroppable from ever receiving a null node.
                If Not tvnDragNode Is Nothing AndAlso isDroppable(tvnDragNode, CType(ListBox_StackList.SelectedItem, stackItem), tag) Then
                    e.Effect = DragDropEffects.Copy
                    tvnDragNode.TextColor = Color.Blue
                    If lastNode IsNot tvnDragNode Then
                        If lastNode IsNot Nothing Then lastNode.TextColor = Color.Black
                        lastNode = tvnDragNode    'hold on to the node so we can reset it when dragleave is called
                    End If
                Else
                    e.Effect = DragDropEffects.None
                End If
            Else
                e.Effect = DragDropEffects.None
            End If

        Catch ex As Exception

        End Try
    End Sub

    'handles the turning blue of a selected node
    Private Sub TreeViewAdvSwitchPorts_DragOver(ByVal sender As System.Object, ByVal e As DragEventArgs) Handles TreeViewAdv_SwitchPorts_A.DragOver, TreeViewAdv_SwitchPorts_B.DragOver
        ' Same highlight logic as the controller-tree DragOver. It passes Nothing as the tag,
        ' because switch drops do not depend on a port label, and it never checks the payload
        ' type. Without a selected stack, the effect is None.
        Try 'highlights node and reset last node

            Dim oPoint As System.Drawing.Point
            Dim tvnDragNode As TreeNodeAdv
            Dim tvaSender As TreeViewAdv

            If ListBox_StackList.SelectedItem IsNot Nothing Then
                tvaSender = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
                oPoint = tvaSender.PointToClient(New Point(e.X, e.Y))
                tvnDragNode = tvaSender.GetNodeAtPoint(oPoint)
                If Not tvnDragNode Is Nothing Then

                    If ListBox_StackList.SelectedItem IsNot Nothing Then

                        If isDroppable(tvnDragNode, CType(ListBox_StackList.SelectedItem, stackItem), Nothing) Then
                            e.Effect = DragDropEffects.Copy
                            tvnDragNode.TextColor = Color.Blue
                            If lastNode IsNot tvnDragNode Then
                                If lastNode IsNot Nothing Then lastNode.TextColor = Color.Black
                                lastNode = tvnDragNode 'hold on to the node so we can reset it when dragleave is called
                            End If
                        Else
                            e.Effect = DragDropEffects.None
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If
                End If
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' MouseDown on a quick-link label only arms mouseIsDown. The next MouseMove turns the press
    ''' into a drag, and a release without movement reaches HandleQuickLink_Click as a click.
    ''' </summary>
    Public Sub DiskLabel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_144FC.MouseDown, _
                                                                                                                         Label_300FC.MouseDown, _
                                                                                                                         Label_450FC.MouseDown, _
                                                                                                                         Label_1000ATA.MouseDown, _
                                                                                                                         Label_500ATA.MouseDown, _
                                                                                                                         Label_750ATA.MouseDown, _
                                                                                                                         Label_DS4243_1000ATA.MouseDown, _
                                                                                                                         Label_DS4243_2000ATA.MouseDown, _
                                                                                                                         Label_DS4243_450SAS.MouseDown, _
                                                                                                                         Label_DS4243_600SAS.MouseDown, _
                                                                                                                         Label_DS2246_450SAS.MouseDown, _
                                                                                                                         Label_DS2246_600SAS.MouseDown, _
                                                                                                                         lblDS4486_QuickLink3000MSATA.MouseDown

        mouseIsDown = True

    End Sub

    ''' <summary>
    ''' Handles the first mouse move after a press on a quick-link label.
    ''' </summary>
    Private Sub DiskLabel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_144FC.MouseMove, _
                                                                                                                           Label_300FC.MouseMove, _
                                                                                                                           Label_450FC.MouseMove, _
                                                                                                                           Label_1000ATA.MouseMove, _
                                                                                                                           Label_500ATA.MouseMove, _
                                                                                                                           Label_750ATA.MouseMove, _
                                                                                                                           Label_DS4243_1000ATA.MouseMove, _
                                                                                                                           Label_DS4243_2000ATA.MouseMove, _
                                                                                                                           Label_DS4243_450SAS.MouseMove, _
                                                                                                                           Label_DS4243_600SAS.MouseMove, _
                                                                                                                           Label_DS2246_450SAS.MouseMove, _
                                                                                                                           Label_DS2246_600SAS.MouseMove, _
                                                                                                                           lblDS4486_QuickLink3000MSATA.MouseMove
        ' Starts a Copy drag carrying the Label itself. DoDragDrop blocks until the drag ends, and
        ' the flag is cleared afterwards, so the MouseUp that follows a drag is not also treated
        ' as a quick-link click.
        If mouseIsDown Then
            sender.DoDragDrop(CType(sender, Label), DragDropEffects.Copy)
        End If
        mouseIsDown = False
    End Sub

    ''' <summary>
    ''' On MouseUp, with mouseIsDown still set (a press and release without a move), writes the
    ''' label's Tag string into the first empty disk-type selector of the active shelf family. The
    ''' flags are checked in the order DS4486, DS2246, DS4243, DS4246, and the first one set wins.
    ''' Each of those families is searched over selectors 1 to 10.
    ''' </summary>
    Private Sub HandleQuickLink_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_144FC.MouseUp, _
                                                                                                                        Label_300FC.MouseUp, _
                                                                                                                        Label_450FC.MouseUp, _
                                                                                                                        Label_1000ATA.MouseUp, _
                                                                                                                        Label_500ATA.MouseUp, _
                                                                                                                        Label_750ATA.MouseUp, _
                                                                                                                        Label_DS4243_1000ATA.MouseUp, _
                                                                                                                        Label_DS4243_2000ATA.MouseUp, _
                                                                                                                        Label_DS4243_450SAS.MouseUp, _
                                                                                                                        Label_DS4243_600SAS.MouseUp, _
                                                                                                                        Label_DS2246_450SAS.MouseUp, _
                                                                                                                        Label_DS2246_600SAS.MouseUp, _
                                                                                                                        lblDS4486_QuickLink3000MSATA.MouseUp

        If mouseIsDown Then
            mouseIsDown = False
            Dim quickLink As String = CStr(CType(sender, Windows.Forms.Label).Tag)
            ' A label with no Tag does nothing.
            If quickLink IsNot Nothing Then
                ' Exit Sub stops at the first empty selector, so each click fills exactly one
                ' slot. When all slots are filled, the click changes nothing.
                If IsDS4486 Then
                    For index As Integer = 1 To 10
                        If DiskTypes_DS4486(index).SelectedItem Is Nothing Then
                            DiskTypes_DS4486(index).SelectedItem = quickLink
                            Exit Sub
                        End If
                    Next index
                ElseIf IsDS2246 Then
                    For index As Integer = 1 To 10
                        If DiskTypes_DS2246(index).SelectedItem Is Nothing Then
                            DiskTypes_DS2246(index).SelectedItem = quickLink
                            Exit Sub
                        End If
                    Next index
                ElseIf IsDS4243 Then
                    For index As Integer = 1 To 10
                        If DiskTypes_DS4243(index).SelectedItem Is Nothing Then
                            DiskTypes_DS4243(index).SelectedItem = quickLink
                            Exit Sub
                        End If
                    Next index
                ElseIf IsDS4246 Then
                    For index As Integer = 1 To 10
                        If DiskTypes_DS4246(index).SelectedItem Is Nothing Then
                            DiskTypes_DS4246(index).SelectedItem = quickLink
                            Exit Sub
                        End If
                    Next index
                Else
                    ' For any other family, the default DiskTypes selectors are searched: 1 to 6,
                    ' or only 1 to 2 when isFMC is set.
                    Dim count As Integer = 6
                    If isFMC Then count = 2
                    For index As Integer = 1 To count
                        If DiskTypes(index).SelectedItem Is Nothing Then
                            DiskTypes(index).SelectedItem = quickLink
                            Exit Sub
                        End If
                    Next index
                End If
            End If
        End If
        mouseIsDown = False
    End Sub

    ''' <summary>
    ''' In and Out port labels start a drag on MouseDown itself, with the Label as payload; the drop
    ''' handler reads its Text. The drag starts only for a selected stack that
    ''' helper.isShelfStackEmpty reports as non-empty. An empty stack gets a message instead, and no
    ''' selection does nothing.
    ''' </summary>
    Public Sub InOutPortLabel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label_InAPort.MouseDown, _
                                                                                                                               Label_InBPort.MouseDown, _
                                                                                                                               Label_OutAPort.MouseDown, _
                                                                                                                               Label_OutBPort.MouseDown

        Dim selectedStack As stackItem = CType(ListBox_StackList.SelectedItem, stackItem)
        If Not selectedStack Is Nothing Then
            If Not helper.isShelfStackEmpty(selectedStack.stackID) Then
                sender.DoDragDrop(CType(sender, Label), DragDropEffects.Copy)
            ElseIf helper.isShelfStackEmpty(selectedStack.stackID) Then
                MsgBox("Drag and drop is not allowed when Stack is empty. Please add diskshelf to this stack first. ")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Runs for both radio buttons, so one click raises it for the button being unchecked and for
    ''' the one being checked. Only the checked family's labels are enabled and bold, and the others
    ''' are disabled and regular. PopulateDiskTypeComboBoxes then rebuilds the selectors for that
    ''' family.
    ''' </summary>
    Private Sub RadioButton_FCATA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FC.CheckedChanged, _
                                                                                                                    RadioButton_ATA.CheckedChanged
        Label_1000ATA.Enabled = RadioButton_ATA.Checked
        Label_500ATA.Enabled = RadioButton_ATA.Checked
        Label_750ATA.Enabled = RadioButton_ATA.Checked
        Label_144FC.Enabled = RadioButton_FC.Checked
        Label_300FC.Enabled = RadioButton_FC.Checked
        Label_450FC.Enabled = RadioButton_FC.Checked

        ' Bold the checked disk-type
        Label_144FC.Font = New Font(Label_144FC.Font, CType(IIf(RadioButton_FC.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))
        Label_300FC.Font = New Font(Label_300FC.Font, CType(IIf(RadioButton_FC.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))
        Label_450FC.Font = New Font(Label_450FC.Font, CType(IIf(RadioButton_FC.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))
        Label_1000ATA.Font = New Font(Label_1000ATA.Font, CType(IIf(RadioButton_ATA.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))
        Label_500ATA.Font = New Font(Label_500ATA.Font, CType(IIf(RadioButton_ATA.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))
        Label_750ATA.Font = New Font(Label_750ATA.Font, CType(IIf(RadioButton_ATA.Checked, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle))

        PopulateDiskTypeComboBoxes()

    End Sub

    ''' <summary>
    ''' Places six shelf groups top-down in the cabinet. The candidate slot starts at 39, or 40 when
    ''' OptionCabinetStartOffset is 1. For each group, the slot moves down one at a time while
    ''' CabinetCollision reports an overlap: first with the partner controller when clustered, then
    ''' with the primary, until it overlaps neither. The group gets that slot, and the next
    ''' candidate is 3 lower. With no collisions and no offset, the groups get 39, 36, 33, 30, 27
    ''' and 24.
    ''' </summary>
    Private Sub Button_CabinetTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CabinetTop.Click
        ' Nothing happens until a controller is chosen. The row lookups below assume the chosen
        ' cluster has a StorageSystem row and Filer rows.
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub
        Dim toggle As Boolean = False
        Dim stoRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))
        Dim cabinetNumber1 As Integer = CInt(FilerDS.Filer.FindByFilerID(stoRow.PrimaryFilerID).Cabinet)
        Dim cabinetSlot1 As Integer = FilerDS.Filer.FindByFilerID(stoRow.PrimaryFilerID).CabinetSlot
        ' -1 marks "no partner". These values are passed to CabinetCollision only when the system
        ' is clustered.
        Dim cabinetNumber2 As Integer = -1
        Dim cabinetSlot2 As Integer = -1
        If stoRow.Clustered Then
            cabinetNumber2 = CInt(FilerDS.Filer.FindByFilerID(stoRow.PartnerFilerID).Cabinet)
            cabinetSlot2 = FilerDS.Filer.FindByFilerID(stoRow.PartnerFilerID).CabinetSlot
        End If

        Dim CurrentSlot As Long = 39
        If ASPEN_Settings.Item("OptionCabinetStartOffset") = 1 Then
            CurrentSlot = 40
        End If

        ' The controller's rack-unit height for Model is passed to every collision test, together
        ' with the fixed 2 that accompanies each candidate slot.
        Dim height As Long = helper.GetControllerRackUnits(Model)
        For index As Long = 1 To 6
            If toggle Then ' if root cabinet on next group, increment by one
                ' After a wrap, each remaining group's cabinet number becomes group 1's cabinet
                ' number plus one. Groups placed before the wrap keep their own cabinet numbers.
                CabinetNumbers(index).Value = CabinetNumbers(1).Value + 1
            End If
            Do
                If stoRow.Clustered Then
                    While CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber2), cabinetSlot2, height)
                        CurrentSlot -= 1
                    End While
                End If
                While CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber1), cabinetSlot1, height)
                    CurrentSlot -= 1
                End While
            Loop While stoRow.Clustered AndAlso CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber2), cabinetSlot2, height)
            CabinetSlots(index).Value = CType(CurrentSlot, System.Decimal)
            CurrentSlot = CurrentSlot - 3
            ' Going below slot 0 wraps the candidate back to 39 and sets toggle. For example, a
            ' group placed at slot 2 leaves -1, so the next group starts again from 39.
            If CurrentSlot < 0 Then
                CurrentSlot = 39
                toggle = True
            End If
        Next index
    End Sub

    ''' <summary>
    ''' Mirror of the top-down placement, working bottom-up. The candidate starts at 0, or 1 with
    ''' the offset setting. It moves up one slot at a time while the primary and then, when
    ''' clustered, the partner collides, until it collides with neither, and each placed group
    ''' moves the candidate up by 3. With no collisions and no offset, the groups get 0, 3, 6, 9,
    ''' 12 and 15.
    ''' </summary>
    Private Sub Button_CabinetBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CabinetBottom.Click
        If Me.ComboBox_Controllers.SelectedIndex = -1 Then Exit Sub
        Dim toggle As Boolean = False
        Dim stoRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))
        Dim cabinetNumber1 As Integer = CInt(FilerDS.Filer.FindByFilerID(stoRow.PrimaryFilerID).Cabinet)
        Dim cabinetSlot1 As Integer = FilerDS.Filer.FindByFilerID(stoRow.PrimaryFilerID).CabinetSlot
        Dim cabinetNumber2 As Integer = -1
        Dim cabinetSlot2 As Integer = -1
        If stoRow.Clustered Then
            cabinetNumber2 = CInt(FilerDS.Filer.FindByFilerID(stoRow.PartnerFilerID).Cabinet)
            cabinetSlot2 = FilerDS.Filer.FindByFilerID(stoRow.PartnerFilerID).CabinetSlot
        End If

        Dim CurrentSlot As Long = 0
        Dim height As Long = helper.GetControllerRackUnits(Model)
        If ASPEN_Settings.Item("OptionCabinetStartOffset") = 1 Then
            CurrentSlot = 1
        End If
        For index As Long = 1 To 6
            If toggle Then ' if root cabinet on next group, increment by one
                CabinetNumbers(index).Value = CabinetNumbers(1).Value + 1
            End If
            Do
                Do While CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber1), cabinetSlot1, height) = True
                    CurrentSlot = CurrentSlot + 1
                Loop
                If stoRow.Clustered Then
                    Do While CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber2), cabinetSlot2, height) = True
                        CurrentSlot = CurrentSlot + 1
                    Loop
                End If
            Loop While stoRow.Clustered AndAlso CalreRix.ASPEN_Util.CabinetCollision(CStr(CabinetNumbers(index).Value), CurrentSlot, 2, CStr(cabinetNumber1), cabinetSlot1, height)
            CabinetSlots(index).Value = CType(CurrentSlot, System.Decimal)
            CurrentSlot = CurrentSlot + 3
            ' The upper limit is 40 with the offset setting and 39 without. Passing it wraps the
            ' candidate to 0 and sets toggle, so later groups go in the cabinet after group 1's.
            ' For example, a group at 39 leaves 42, which wraps.
            If CurrentSlot > IIf(ASPEN_Settings.Item("OptionCabinetStartOffset") = 1, 40, 39) Then
                CurrentSlot = 0
                toggle = True
            End If
        Next index
    End Sub

End Class
