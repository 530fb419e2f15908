''' <summary>
''' Shows the project's SAN hosts and their HBAs as a two-level tree on the Hosts tab, next to tabs
''' holding separate switch, zoning and controller-port tree controls. SetProject binds the control
''' to the project's Host and HBA tables, and their row-change events then add or relabel tree
''' nodes, so the Hosts tree follows the tables rather than being filled by the menu actions
''' themselves. Right-clicking the tree builds a context menu whose add items depend on the clicked
''' node's type; add items and double-clicks raise ShowHost or ShowHBA for the owner to act on, and
''' the add handlers pass -1 as the ID. Renaming uses in-place label editing that is checked against
''' existing host names before the Host row is updated, while deleting removes rows from several
''' tables and then the node. Every node's Tag holds a TreeUtils.NodeInfo with its node type and row
''' ID, which all the handlers read to map a node back to its row.
''' </summary>
Public Class UserControl_SANTree
    Inherits SDSBaseUserControl


    ''' <summary>
    ''' Declared WithEvents so add_host_handler and add_hba_handler receive this table's row-change
    ''' events; both fields stay Nothing until SetProject runs, so no row events reach the tree
    ''' before then.
    ''' </summary>
    Private WithEvents myHostTable As CalreRix.FilerDataSet.HostDataTable
    Private WithEvents myHBATable As CalreRix.FilerDataSet.HBADataTable


#Region "Events Raised to Owner"

    ''' <summary>
    ''' Raised with the host's ID when a host node is double-clicked, and with -1 from the Add Host
    ''' menu item.
    ''' </summary>
    Public Event ShowHost(ByVal sender As Object, ByVal e As CalreRix.ShowHostEventArgs)
    ''' <summary>
    ''' Carries the parent host's ID and the HBA's ID; the Add HBA menu item sends the clicked
    ''' host's ID and -1 for the HBA.
    ''' </summary>
    Public Event ShowHBA(ByVal sender As Object, ByVal e As CalreRix.ShowHBAEventArgs)

#End Region

    ' tracker used to draw hot-tracking in Hosts Tree while dragging.
    Private treeViewHostsDragHighlightTracker As Syncfusion.Windows.Forms.Tools.TreeViewAdvDragHighlightTracker = Nothing

    ' tracker used to draw hot-tracking in Switches Tree while dragging.
    Private treeViewSwitchDragHighlightTracker As Syncfusion.Windows.Forms.Tools.TreeViewAdvDragHighlightTracker = Nothing

    ' tracker used to draw hot-tracking in Zone Group Tree while dragging.
    Private treeViewZoningDragHighlightTracker As Syncfusion.Windows.Forms.Tools.TreeViewAdvDragHighlightTracker = Nothing

    ''' <summary>
    ''' Builds the designer layout, then turns on both scroll bars for the Hosts tree so long host
    ''' names and deep lists stay reachable.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        TreeViewAdv_Hosts.AutoScrolling = ScrollBars.Both

    End Sub

#Region "Overrides"

    ''' <summary>
    ''' The table fields are assigned only after the base call, and assigning a WithEvents field
    ''' detaches its handlers from the previous table and attaches them to the new one, so switching
    ''' projects moves the tree's updates to the new tables.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        myHostTable = FilerDS.Host
        myHBATable = FilerDS.HBA

    End Sub

    ''' <summary>
    ''' Only the Hosts tree is cleared here; the switch, zoning and port trees are separate controls
    ''' with their own content.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        ' clear Hosts tree
        If Me.TreeViewAdv_Hosts.Root Is Nothing = False Then
            Me.TreeViewAdv_Hosts.Nodes.Clear()
        End If

    End Sub

#End Region
    ' treeView is the treeViewAdv that has the ItemDrag event assigned.
    Private Sub TreeViewAdv_Hosts_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv_Hosts.ItemDrag

        ' e.Item holds the array of selected nodes being dragged, not a single node.
        Dim treeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        Dim draggedNodes As Syncfusion.Windows.Forms.Tools.TreeNodeAdv() = TryCast(e.Item, Syncfusion.Windows.Forms.Tools.TreeNodeAdv())

        ' Only the first dragged node is handed to DoDragDrop, which does not return until the
        ' drop finishes or is cancelled.
        Dim draggedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = draggedNodes(0)

        Dim resultDragDrop As System.Windows.Forms.DragDropEffects = treeView.DoDragDrop(draggedNode, DragDropEffects.Move Or DragDropEffects.Copy)


    End Sub

    ''' <summary>
    ''' Escape cancels the drag; in every other case the default action is left as it is, so the
    ''' drag continues.
    ''' </summary>
    Private Sub TreeViewAdv_Hosts_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv_Hosts.QueryContinueDrag
        If e.EscapePressed Then
            e.Action = DragAction.Cancel
        End If

    End Sub


    ''' <summary>
    ''' The node whose tooltip was last set, starting as Nothing so the first node hovered always
    ''' sets a tooltip; the text is rebuilt only when the hovered node changes.
    ''' </summary>
    Private oldNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing
    Private Sub TreeViewAdv_Hosts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Hosts.MouseMove
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Hosts.GetNodeAtPoint(e.X, e.Y)
        If currentNode Is Nothing Then Exit Sub
        Dim NI As TreeUtils.NodeInfo = CType(currentNode.Tag, TreeUtils.NodeInfo)


        If currentNode IsNot Nothing Then
            If currentNode IsNot oldNode Then
                oldNode = currentNode
                If ToolTip1 Is Nothing = False And ToolTip1.Active = True Then
                    ToolTip1.Active = False
                End If
                ' Tooltip text is the node's NodeInfo.TypeString, a colon and the node label, and
                ' it is set on the whole tree control rather than per node.
                ToolTip1.SetToolTip(TreeViewAdv_Hosts, NI.TypeString & ": " & currentNode.Text)
                ToolTip1.Active = True

            End If
        End If


    End Sub

    Private Sub TreeViewAdv_Hosts_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Hosts.MouseUp

        ' A menu appears only for the right button and only when the project has at least one
        ' StorageSystem row.
        If e.Button = Windows.Forms.MouseButtons.Right And FilerDS.StorageSystem.Rows.Count > 0 Then

            ' something was clicked on. See if it's a tree.

            'Get clicked node from SANViewTree
            Dim ContextMenu1 As ContextMenu = New ContextMenu()
            Dim pointAbsolute As Point = New Point(e.X, e.Y)
            Dim CurrentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            Dim NI As TreeUtils.NodeInfo

            ' Blank space yields no node, which is then treated as an unknown_type NodeInfo with
            ' ID 0, so a click below the nodes offers Add Host.
            CurrentNode = TreeViewAdv_Hosts.GetNodeAtPoint(pointAbsolute) 'Get point relative to TreeView
            If CurrentNode Is Nothing Then
                NI = New TreeUtils.NodeInfo(CalreRix.SDS_Globals.NodeType.unknown_type, 0)
            Else
                NI = CType(CurrentNode.Tag, TreeUtils.NodeInfo)
                TreeViewAdv_Hosts.SelectedNode = CurrentNode
            End If

            ' The point is converted to screen and then back to this control's client coordinates
            ' because the menu is shown relative to Me, while the tree sits inside a tab page with
            ' its own offset.
            Dim MousePosAbs As Point = TreeViewAdv_Hosts.PointToScreen(pointAbsolute) 'Get point in absolute
            Dim MousePosRelative As Point = Me.PointToClient(MousePosAbs) 'Get point relative to this UserControl Window

            ContextMenu1.MenuItems.Clear()
            ' Host nodes get Add HBA and blank space gets Add Host; other node types, such as
            ' HBAs, get no add item.
            Select Case NI.Type
                Case CalreRix.SDS_Globals.NodeType.host
                    ContextMenu1.MenuItems.Add("Add HBA", AddressOf add_hba_via_menu_handler)
                Case CalreRix.SDS_Globals.NodeType.unknown_type
                    ContextMenu1.MenuItems.Add("Add Host", AddressOf add_host_via_menu_handler)
            End Select
            ContextMenu1.MenuItems.Add("-")
            ' Rename, Delete and Expand All appear only when at least one host exists, and their
            ' handlers act on the tree's SelectedNode, which the right-click on a node set to it.
            If FilerDS.Host.Rows.Count > 0 Then
                ContextMenu1.MenuItems.Add("Rename", AddressOf RenameNodeHandler)
                ContextMenu1.MenuItems.Add("Delete", AddressOf DeleteNodeHandler)
                ContextMenu1.MenuItems.Add("Expand All", AddressOf ExpandAllBelow)
            End If

            ContextMenu1.MenuItems.Add("Properties")
            ContextMenu1.Show(Me, MousePosRelative)

        End If

    End Sub
    ''' <summary>
    ''' Handles DoubleClick: a host node raises ShowHost and an HBA node raises ShowHBA; other node
    ''' types do nothing.
    ''' </summary>
    Private Sub TreeViewAdv_Hosts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv_Hosts.DoubleClick
        'Okay. Which node is it?

        Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tn = TreeViewAdv_Hosts.SelectedNode
        If tn Is Nothing Then Exit Sub

        ' e is cast to MouseEventArgs to read the button; right-button double-clicks are skipped
        ' because the right button's menu comes from the MouseUp handler.
        If CType(e, System.Windows.Forms.MouseEventArgs).Button = Windows.Forms.MouseButtons.Right Then
            'Don't do anything with the right-mouse click. It's handled already
            Exit Sub
        End If

        Dim nodeType As CalreRix.SDS_Globals.NodeType = CType(tn.Tag, TreeUtils.NodeInfo).Type
        Dim nodeID As Long = CType(tn.Tag, TreeUtils.NodeInfo).NodeID
        Select Case nodeType
            Case CalreRix.SDS_Globals.NodeType.host
                Dim HSE As CalreRix.ShowHostEventArgs = New CalreRix.ShowHostEventArgs(nodeID)
                RaiseEvent ShowHost(Me, HSE)
            Case CalreRix.SDS_Globals.NodeType.hBA
                ' The parent's ID serves as the host ID because add_hba_handler only ever places
                ' HBA nodes under host nodes.
                Dim HBAE As CalreRix.ShowHBAEventArgs = New CalreRix.ShowHBAEventArgs(TreeUtils.GetNodeID(tn.Parent), nodeID)
                RaiseEvent ShowHBA(Me, HBAE)

        End Select

    End Sub

    ''' <summary>
    ''' Also bound to TreeViewAdv1.BeforeCollapse; the decision uses the cursor position at the time
    ''' of the event, not the point of any click.
    ''' </summary>
    Private Sub treeViewAdv1_BeforeExpand(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeViewAdvCancelableNodeEventArgs) Handles TreeViewAdv_Hosts.BeforeExpand, TreeViewAdv1.BeforeCollapse
        ' we don't want the treenode to be expanded when it's being edited.
        ' in this case, its being edited if its being clicked in the label part.
        Dim treeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        ' first see if we clicked on the node label 
        Dim pointClicked As System.Drawing.Point = treeView.PointToClient(System.Windows.Forms.Control.MousePosition)

        ' Cancelling when the cursor is over a node's text keeps a click meant to edit a label
        ' from toggling the node; clicks on the expander still expand.
        Dim nodeClickedOn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeView.GetNodeAtPoint(pointClicked, True)

        If nodeClickedOn Is Nothing = False Then
            ' see if we clicked on the text
            Dim textBounds As Rectangle = nodeClickedOn.TextBounds
            If textBounds.Contains(pointClicked) Then
                ' we clicked on the text. 
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' hBA_Group nodes cannot be renamed; for every other type LabelEdit is switched on just for
    ''' this edit and switched off again in NodeEditorValidating, so users cannot start editing by
    ''' clicking a label.
    ''' </summary>
    Public Sub RenameNodeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Hosts.SelectedNode
        If TN Is Nothing Then Exit Sub


        Select Case TreeUtils.GetNodeType(TN)

            Case CalreRix.SDS_Globals.NodeType.hBA_Group 'Group Rename
                Exit Sub
            Case Else
                Console.WriteLine("Pre: " & TN.Text)
                TreeViewAdv_Hosts.LabelEdit = True
                Call TreeViewAdv_Hosts.BeginEdit(TN)

        End Select
    End Sub

    ''' <summary>
    ''' Refuses any node that has children, so a host must lose its HBAs before it can be deleted;
    ''' otherwise the user is asked to confirm and the matching rows are removed from the data set
    ''' before the node is taken out of the tree.
    ''' </summary>
    Public Sub DeleteNodeHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Hosts.SelectedNode
        If TN Is Nothing Then Exit Sub

        Dim DeleteNodeIDText As String = TreeUtils.GetNodeString(TN) & " " & TN.Text
        'Check for children before deletion
        If TN.HasChildren Then
            MsgBox("You must delete or move all sub-containers to " & DeleteNodeIDText, MsgBoxStyle.Critical, "Cannot delete " & DeleteNodeIDText)
        Else
            If MsgBox("Are you sure you want to delete " & DeleteNodeIDText & "?", CType(CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.Exclamation, Integer) + MsgBoxStyle.YesNo, MsgBoxStyle), "Delete " & TreeUtils.GetNodeString(TN)) = MsgBoxResult.Yes Then

                Dim HostRowToDelete As CalreRix.FilerDataSet.HostRow
                Dim LunsMappedToHostRow() As CalreRix.FilerDataSet.LUNRow
                Dim LunMappedToHostRow As CalreRix.FilerDataSet.LUNRow

                Dim HBARowToDelete As CalreRix.FilerDataSet.HBARow
                Dim pHbaId As Object
                Dim pHbaType As Object


                Select Case TreeUtils.GetNodeType(TN)
                    Case CalreRix.SDS_Globals.NodeType.host

                        ' LUNs are matched by MappedTo equal to the host's label, with single
                        ' quotes doubled for the filter syntax, so a label db'1 becomes
                        ' Mappedto='db''1'.
                        LunsMappedToHostRow = FilerDS.LUN.Select("Mappedto='" & Replace(TN.Text, "'", "''") & "'")
                        HostRowToDelete = FilerDS.Host.FindByHostID(TreeUtils.GetNodeID(TN))

                        ' Check LUNs being mapped to
                        If LunsMappedToHostRow.Length > 0 Then

                            ' A second confirmation is asked when LUNs are mapped; on Yes each
                            ' LUN's MappedTo is blanked before the host row is deleted.
                            If MsgBox("There are LUNs mapped to this Host. " & _
                                   "Are you sure you want to delete it?", _
                                   CType(CType(MsgBoxStyle.DefaultButton1 + MsgBoxStyle.Exclamation, Integer) + MsgBoxStyle.YesNo, MsgBoxStyle), _
                                   "Delete " & TreeUtils.GetNodeString(TN)) = MsgBoxResult.Yes Then
                                ' unmap LUNs mapped to this host
                                For Each LunMappedToHostRow In LunsMappedToHostRow
                                    LunMappedToHostRow.BeginEdit()
                                    LunMappedToHostRow.MappedTo = ""
                                    LunMappedToHostRow.EndEdit()
                                Next
                                ' Commits the blanked MappedTo values so they no longer count as
                                ' pending changes.
                                FilerDS.LUN.AcceptChanges()

                                ' delete 
                                HostRowToDelete.Delete()
                            Else
                                Exit Sub
                            End If
                        Else
                            ' delete row
                            HostRowToDelete.Delete()
                        End If

                        ' AcceptChanges makes the row deletion final: deleted rows are removed
                        ' from the table at this point.
                        FilerDS.Host.AcceptChanges()

                    Case CalreRix.SDS_Globals.NodeType.hBA

                        ' Delete if not mapped
                        HBARowToDelete = FilerDS.HBA.FindByHBA_ID(TreeUtils.GetNodeID(TN))

                        ' The HBA's ID and node type are reused below in filter expressions to
                        ' find rows in other tables that refer to this HBA.
                        pHbaId = TreeUtils.GetNodeID(TN)
                        pHbaType = TreeUtils.GetNodeType(TN)
                        HBARowToDelete = FilerDS.HBA.FindByHBA_ID(pHbaId)
                        HBARowToDelete.Delete()

                        'delete other tables
                        Dim rows As Data.DataRow()
                        Dim HbaMemberRowToDelete As CalreRix.FilerDataSet.iGroupMemberRow
                        Dim ZoneMemberRowToDelete As CalreRix.FilerDataSet.ZoneMemberRow
                        Dim FCSwitchPortRowToDelete As CalreRix.FilerDataSet.FCSwitchPortRow

                        ' delete iGroupMember
                        rows = FilerDS.iGroupMember.Select("HBA_ID=" & pHbaId)
                        ' Removes every iGroupMember row with this HBA_ID.
                        For Each HbaMemberRowToDelete In rows
                            HbaMemberRowToDelete.Delete()
                        Next

                        ' delete ZoneMember
                        rows = FilerDS.ZoneMember.Select("MemberType='" & pHbaType & "' and MemberID=" & pHbaId)
                        ' Zone membership is matched on both MemberType and MemberID, since
                        ' MemberID values are only distinct within a member type.
                        For Each ZoneMemberRowToDelete In rows
                            ZoneMemberRowToDelete.Delete()
                        Next

                        ' remove connection of the deleted HBA from FCSwitchPort table
                        rows = FilerDS.FCSwitchPort.Select("ConnectedItemType='" & pHbaType & "' and ConnectedItemID=" & pHbaId)
                        ' Switch ports are kept but disconnected: the item type is blanked and the
                        ' ID set to -1.
                        For Each FCSwitchPortRowToDelete In rows
                            FCSwitchPortRowToDelete.ConnectedItemType = ""
                            FCSwitchPortRowToDelete.ConnectedItemID = -1
                        Next


                        ' Commits the pending deletions and edits in each table touched above.
                        FilerDS.FCSwitchPort.AcceptChanges()
                        FilerDS.ZoneMember.AcceptChanges()
                        FilerDS.iGroupMember.AcceptChanges()
                        FilerDS.HBA.AcceptChanges()

                End Select

                ' The node is removed directly here after the row changes are committed.
                TN.Remove() 'Remove the current node from the tree

            End If


        End If


    End Sub

    ''' <summary>
    ''' Expands the selected node and every node beneath it.
    ''' </summary>
    Public Sub ExpandAllBelow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Hosts.SelectedNode
        If TN Is Nothing Then Exit Sub
        TN.ExpandAll()

    End Sub

    ''' <summary>
    ''' Raises ShowHost with -1 as the host ID, since no host row exists yet for the new host.
    ''' </summary>
    Public Sub add_host_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim HSE As CalreRix.ShowHostEventArgs = New CalreRix.ShowHostEventArgs(-1)
        RaiseEvent ShowHost(Me, HSE)

    End Sub

    ''' <summary>
    ''' The menu item is only offered on host nodes, so the clicked node's ID is the host ID for
    ''' the new HBA, whose own ID is sent as -1.
    ''' </summary>
    Public Sub add_hba_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tn = TreeViewAdv_Hosts.SelectedNode

        Dim parentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tn.Parent
        Dim HBAE As CalreRix.ShowHBAEventArgs = New CalreRix.ShowHBAEventArgs(TreeUtils.GetNodeID(tn), -1)
        RaiseEvent ShowHBA(Me, HBAE)

    End Sub

#Region "SQL Master Table Change Event Handlers"

    ''' <summary>
    ''' Keeps the tree in step with the Host table: a new row becomes a top-level node, and an
    ''' edited row updates its node's label, which is how a rename accepted in NodeEditorValidating
    ''' reaches the tree.
    ''' </summary>
    Public Sub add_host_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.HostRowChangeEvent) Handles myHostTable.HostRowChanged
        Console.WriteLine("add_host_handler")
        Select Case e.Action

            Case DataRowAction.Add

                ' Don't create a new table
                Dim newHostNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                ' The node shows Hostname, and its Tag stores the HostID that FindTreeNodeByID and
                ' GetNodeID later rely on.
                newHostNode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(e.Row.Hostname)

                newHostNode.LeftImageIndices = New Integer() {1}
                newHostNode.Tag = New TreeUtils.NodeInfo(CalreRix.SDS_Globals.NodeType.host, e.Row.HostID)
                TreeViewAdv_Hosts.Nodes.Add(newHostNode)

            Case DataRowAction.Change
                Dim HostNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                ' The node is located by HostID and host type from the tree root, not by its old
                ' label, so the label can change freely.
                HostNode = TreeUtils.FindTreeNodeByID(e.Row.HostID, CalreRix.SDS_Globals.NodeType.host, TreeViewAdv_Hosts.Root, True)
                HostNode.Text = e.Row.Hostname

            Case DataRowAction.Delete
                If TreeViewAdv_Hosts.SelectedNode Is Nothing = False Then
                    TreeViewAdv_Hosts.SelectedNode.Parent.Nodes.Remove(TreeViewAdv_Hosts.SelectedNode)
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Keeps HBA nodes in step with the HBA table: a new row is attached under the node of its
    ''' host, and an edited row updates its node's label.
    ''' </summary>
    Public Sub add_hba_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.HBARowChangeEvent) Handles myHBATable.HBARowChanged
        Console.WriteLine("add_host_handler")
        Select Case e.Action

            Case DataRowAction.Add
                Dim HostNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

                Dim newHBANode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                newHBANode = New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(e.Row.HBADescription)
                newHBANode.LeftImageIndices = New Integer() {2}
                newHBANode.Tag = New TreeUtils.NodeInfo(CalreRix.SDS_Globals.NodeType.hBA, e.Row.HBA_ID)

                ' With no nodes in the tree there is no host to attach to, so the new HBA row gets
                ' no node.
                If TreeViewAdv_Hosts.Nodes.Count > 0 Then
                    ' The host is searched for from the first top-level node using the row's
                    ' HostID, and the new HBA node is added as that host's child.
                    HostNode = TreeUtils.FindTreeNodeByID(e.Row.HostID, CalreRix.SDS_Globals.NodeType.host, TreeViewAdv_Hosts.Nodes(0), False)
                    HostNode.Nodes.Add(newHBANode)
                End If


            Case DataRowAction.Change
                Dim HBANode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                HBANode = TreeUtils.FindTreeNodeByID(e.Row.HBA_ID, CalreRix.SDS_Globals.NodeType.hBA, TreeViewAdv_Hosts.Root, True)
                HBANode.Text = e.Row.HBADescription

            Case DataRowAction.Delete
                If TreeViewAdv_Hosts.SelectedNode Is Nothing = False Then
                    TreeViewAdv_Hosts.SelectedNode.Parent.Nodes.Remove(TreeViewAdv_Hosts.SelectedNode)
                End If

        End Select


    End Sub

#End Region

    Private Sub TabPageAdv_Zoning_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAdv_Zoning.Click

    End Sub

    ''' <summary>
    ''' Double-clicking the zoning tab page asks the project to open the Zoning tab in view mode,
    ''' with no node type and -1 for all three IDs.
    ''' </summary>
    Private Sub TabPageAdv_Zoning_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageAdv_Zoning.DoubleClick
        project.raiseOpenTab(CalreRix.SDS_Globals.TabName.Zoning, CalreRix.SDS_Globals.NodeType.unknown_type, CalreRix.SDS_Globals.OpenMode.View, -1, -1, -1)
    End Sub

    Private Sub TabPageAdv_Zoning_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim cm As ContextMenu = New ContextMenu
            Dim p As Point = New Point(e.X, e.Y)
            Dim ptMenu As Point = TabPageAdv_Zoning.PointToScreen(p)
            ptMenu = Me.PointToClient(ptMenu)
            cm.MenuItems.Clear()
            cm.Show(Me, ptMenu)
        End If

    End Sub

    ''' <summary>
    ''' Runs when an in-place edit is confirmed: editing and LabelEdit are switched off first, then
    ''' a host's new name is checked for duplicates and written to its Host row.
    ''' </summary>
    Private Sub TreeViewAdv_Hosts_NodeEditorValidating(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv_Hosts.NodeEditorValidating

        TreeViewAdv_Hosts.EndEdit(False)
        TreeViewAdv_Hosts.LabelEdit = False


        Console.WriteLine("Post: " & e.Label)
        Dim answer As MsgBoxResult

        'Do something based on the NodeType
        Select Case TreeUtils.GetNodeType(e.Node)
            Case CalreRix.SDS_Globals.NodeType.host

                ' The duplicate check is an exact Hostname match in the Host table, with quotes
                ' doubled for the filter syntax; any match cancels the edit.
                Dim HostTable() As DataRow = FilerDS.Host.Select("Hostname = '" & Replace(e.Label, "'", "''") & "'")

                If HostTable.Length > 0 Then
                    e.Cancel = True
                    answer = MsgBox("Duplicate host name", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Exclamation, "Duplicate name")
                    If answer = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                    Exit Sub
                End If

                ' change the label in the host table

                Dim row As CalreRix.FilerDataSet.HostRow = FilerDS.Host.FindByHostID(TreeUtils.GetNodeID(e.Node))
                ' EndEdit raises HostRowChanged with a Change action, so add_host_handler relabels
                ' the node, and AcceptChanges then commits the new name.
                row.BeginEdit()
                row.Hostname = e.Label
                row.EndEdit()
                row.AcceptChanges()

            Case CalreRix.SDS_Globals.NodeType.hBA
        End Select


    End Sub

#Region "Code for Zone Group Tree"


    Private Sub UserControl_SANTree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Zoning tab is shown only when the Feature_Advanced flag is set.
        TabPageAdv_Zoning.TabVisible = CalreRix.SDS_Globals.Feature_Advanced
    End Sub

    ''' <summary>
    ''' These four methods let the owner bring a chosen tab to the front.
    ''' </summary>
    Public Sub ShowHostsTab()
        TabControlAdv1.SelectedTab = TabPageAdv_Hosts
    End Sub
    Public Sub ShowZoningTab()
        TabControlAdv1.SelectedTab = TabPageAdv_Zoning
    End Sub
    Public Sub ShowTargetPortsTab()
        TabControlAdv1.SelectedTab = TabPageAdv_FilerPorts
    End Sub
    Public Sub ShowSwitchTab()
        TabControlAdv1.SelectedTab = TabPageAdv_Switches
    End Sub

#End Region

End Class
