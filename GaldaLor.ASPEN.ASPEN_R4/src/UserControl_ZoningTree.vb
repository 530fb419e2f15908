Imports CalreRix
Imports CalreRix.FilerDataSet
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' Mirrors the Zone, ZoneMember, ZoneSet and FCSwitch tables of FilerDS as a tree: switches at the
''' top, zone sets under switches, zones under a zone set or straight under a switch, and members
''' under zones. Edits made here, through drag-drop, label editing and context menus, are written to
''' the tables, and the row-event handlers below are what add, rename, move and remove the matching
''' nodes. The full tree is built once, in ProjectInitDone, after the project finishes initializing.
''' </summary>
Public Class UserControl_ZoningTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below follow whichever table instance is assigned
    ''' here; assigning the tables of a new project in SetProject moves every row subscription to
    ''' that project.
    ''' </summary>
    Private WithEvents myZoneTable As ZoneDataTable
    Private WithEvents myZoneMemberTable As ZoneMemberDataTable
    Private WithEvents myZoneSetTable As ZoneSetDataTable
    Private WithEvents mySwitchTable As FCSwitchDataTable


    ''' <summary>
    ''' Raised after a drop and when a rename starts, so listeners can refresh; it carries the
    ''' sender and event args of the triggering tree event.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        TreeViewAdv1.AutoScrolling = ScrollBars.Both

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The tables are read from FilerDS after MyBase.SetProject has run, so the base call has to
    ''' stay first.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        Me.myZoneTable = Me.FilerDS.Zone
        Me.myZoneMemberTable = Me.FilerDS.ZoneMember
        Me.myZoneSetTable = Me.FilerDS.ZoneSet
        Me.mySwitchTable = Me.FilerDS.FCSwitch

        ' Row handlers for zones, zone sets and members return early while IsProjInitializing is
        ' set, so ProjectInitDone is where those nodes first appear. Switch nodes come earlier,
        ' from switch row Add events.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    ''' <summary>
    ''' Clearing the tree on close leaves no stale nodes; the next project's switch rows add fresh
    ''' switch nodes through their Add events.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        ' clear the treeview
        TreeViewAdv1.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Handles both BeforeExpand and BeforeCollapse. When the mouse is over the text of the node
    ''' under the pointer, the toggle is cancelled, so a double-click on a label opens an editor tab
    ''' without expanding or collapsing. Clicking the expander glyph still works.
    ''' </summary>
    Private Sub treeViewAdv1_BeforeExpand(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeViewAdvCancelableNodeEventArgs) Handles TreeViewAdv1.BeforeCollapse, TreeViewAdv1.BeforeExpand
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        Dim mousePos As Point = tv.PointToClient(MousePosition)
        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tv.GetNodeAtPoint(mousePos, True)
        If node IsNot Nothing Then
            If node.TextBounds.Contains(mousePos) Then
                e.Cancel = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The effect starts as None and is raised to Copy only for accepted pairs. A Port or HBAPort
    ''' may go onto a zone, and a zone may go onto a zone set. A zone already in a zone set may also
    ''' go back onto its own switch, which detaches it from the zone set. Any exception, such as a
    ''' missing row, leaves the effect at None.
    ''' </summary>
    Private Sub TreeViewAdv1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragOver
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, TreeViewAdv)

        e.Effect = DragDropEffects.None
        Try
            ' Only drags that carry a Syncfusion TreeNodeAdv are considered; anything else yields
            ' Nothing and no effect.
            Dim sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
            If sourceNode IsNot Nothing Then

                Dim sourceTV As TreeViewAdv = sourceNode.TreeView

                Select Case GetNodeType(sourceNode)

                    Case NodeType.Port
                        ' isTreeNodeDroppable is asked whether the drop target under the pointer
                        ' accepts this kind of source.
                        If (isTreeNodeDroppable(tv, NodeType.Zone)) Then
                            e.Effect = DragDropEffects.Copy
                        End If


                    Case NodeType.HBAPort
                        If (isTreeNodeDroppable(tv, NodeType.Zone)) Then
                            e.Effect = DragDropEffects.Copy
                        End If

                    Case NodeType.Zone
                        If (isTreeNodeDroppable(tv, NodeType.ZoneSet)) Then
                            e.Effect = DragDropEffects.Copy

                        Else
                            ' we're actually moving a zone, but send only a copy indicator
                            Dim p As Point = tv.PointToClient(Control.MousePosition)
                            Dim targetNodeValue As Object = tv.GetNodeAtPoint(p, False)
                            If GetNodeType(CType(targetNodeValue, TreeNodeAdv)) = NodeType.Switch Then
                                ' ZoneSetID -1 means the zone sits directly under its switch. Zone
                                ' 12 on switch 3 with ZoneSetID 5, dragged over switch 3, gets
                                ' Copy. Over switch 4, or with ZoneSetID already -1, it gets None.
                                Dim z As ZoneRow = FilerDS.Zone.FindByZoneID(GetNodeID(sourceNode))
                                If z.SwitchID = GetNodeID(CType(targetNodeValue, TreeNodeAdv)) And Not z.ZoneSetID = -1 Then
                                    e.Effect = DragDropEffects.Copy
                                End If
                            End If
                        End If


                End Select
            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The drop target is worked out again from the current mouse position. The action depends on
    ''' the target's node type; the checks in DragOver decide which drops reach here. No tree nodes
    ''' are touched directly: rows added or changed by the helper or by the switch case reach the
    ''' tree through the row-changed handlers.
    ''' </summary>
    Private Sub TreeViewAdv1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragDrop
        ' just do it...
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim mp As Point = tv.PointToClient(Control.MousePosition)
        Dim targetNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tv.GetNodeAtPoint(mp, True)

        Dim sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
        Dim sourceNodeID As Long
        Dim sourceNodeType As NodeType = GetNodeType(sourceNode)
        sourceNodeID = GetNodeID(sourceNode)

        Dim targetNodeType As NodeType = GetNodeType(targetNode)
        Dim targetNodeID As Long = GetNodeID(targetNode)

        Select Case targetNodeType
            Case NodeType.Zone
                helper.MakeZoneMember(targetNodeID, sourceNodeID, sourceNodeType)
            Case NodeType.ZoneSet
                helper.AddZoneToZoneSet(sourceNodeID, targetNodeID)

            Case NodeType.Switch

                Dim newZone As ZoneRow
                newZone = FilerDS.Zone.FindByZoneID(sourceNodeID)
                ' The row is edited only when the zone is in a zone set, so dropping it on its own
                ' switch otherwise fires no event. Setting ZoneSetID to -1 raises a Change action,
                ' whose handler moves the zone node under its switch. The Commit raised by
                ' AcceptChanges is ignored there.
                If newZone.ZoneSetID <> -1 Then
                    newZone.BeginEdit()
                    newZone.ZoneSetID = -1
                    newZone.EndEdit()
                    newZone.AcceptChanges()
                End If

        End Select

        ' Raised for every drop, including one whose target type matched no case.
        RaiseEvent Updated(sender, e)

    End Sub

    ''' <summary>
    ''' e.Item holds an array of the dragged nodes; only the first is put into the drag data, and
    ''' DragOver and DragDrop read it back by its TreeNodeAdv type name.
    ''' </summary>
    Private Sub TreeViewAdv1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv1.ItemDrag
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv() = TryCast(e.Item, Syncfusion.Windows.Forms.Tools.TreeNodeAdv())
        Dim thisNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = myNode(0)
        Dim res As DragDropEffects
        res = tv.DoDragDrop(thisNode, DragDropEffects.Copy Or DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Pressing Escape during the drag cancels it, so no drop happens.
    ''' </summary>
    Private Sub TreeViewAdv1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv1.QueryContinueDrag
        If e.EscapePressed Then
            e.Action = DragAction.Cancel
        End If
    End Sub

    ''' <summary>
    ''' The node whose tooltip was last set. The tooltip text is rebuilt only when the node under
    ''' the pointer changes, not on every mouse move.
    ''' </summary>
    Private oldNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing
    Private Sub TreeViewAdv1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseMove

        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.GetNodeAtPoint(e.X, e.Y)
        If node Is Nothing Then Exit Sub

        ' Lets find out where we are - find out which node we are over
        Dim nodeTag As TreeUtils.NodeInfo
        ' Every node's Tag is expected to hold a TreeUtils.NodeInfo; its TypeString gives the
        ' tooltip prefix.
        nodeTag = node.Tag


        If node IsNot Nothing Then
            If node IsNot oldNode Then
                oldNode = node
                If ToolTip1 IsNot Nothing And ToolTip1.Active = True Then
                    ToolTip1.Active = False
                End If

                ' The tooltip reads as the type string, a colon and the node text, for example
                ' "Zone: web_zone".
                ToolTip1.SetToolTip(TreeViewAdv1, nodeTag.TypeString & ": " & node.Text)

                ToolTip1.Active = True
            End If

        End If
    End Sub


    Private Sub TreeViewAdv1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseUp
        ' OK, lets get things rolling
        Dim ht As Point

        ' No menu appears until the project has at least one StorageSystem row.
        If e.Button = Windows.Forms.MouseButtons.Right And FilerDS.StorageSystem.Rows.Count > 0 Then
            Dim cm As New ContextMenu

            ht = New Point(e.X, e.Y)
            Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.GetNodeAtPoint(ht)
            Dim ndi As TreeUtils.NodeInfo
            ' Right-clicking empty space gives an Unknown NodeInfo, which matches no case below,
            ' so the menu gets no items.
            If node Is Nothing Then
                ndi = New TreeUtils.NodeInfo(NodeType.Unknown, 0)
            Else
                ndi = node.Tag
                TreeViewAdv1.SelectedNode = node
            End If
            Dim p As Point = TreeViewAdv1.PointToScreen(ht)
            ' The point is converted from tree coordinates to this control's coordinates, because
            ' the menu is shown relative to Me.
            Dim p2 As Point = Me.PointToClient(p)
            '___________________________________________
            ' Add Node Specific things to context menu
            '___________________________________________

            cm.MenuItems.Clear()

            ' The menu handlers act on TreeViewAdv1.SelectedNode, which the right-click on a node
            ' set to it. Zone members are offered only Delete; ports and other types get no
            ' items.
            Select Case ndi.Type
                Case NodeType.ZoneSet
                    cm.MenuItems.Add("Rename", New System.EventHandler(AddressOf Me.RenameNodeHandler))
                    cm.MenuItems.Add("Delete", New System.EventHandler(AddressOf Me.DeleteNodeHandler))
                    cm.MenuItems.Add("Add Zone", New System.EventHandler(AddressOf Me.AddZoneMenuHandler))
                Case NodeType.Switch
                    cm.MenuItems.Add("Add ZoneSet", New System.EventHandler(AddressOf Me.AddZoneSetMenuHandler))
                    cm.MenuItems.Add("Add Zone", New System.EventHandler(AddressOf Me.AddZoneMenuHandler))
                    cm.MenuItems.Add("Expand All", New System.EventHandler(AddressOf Me.ExpandAllBelow))
                Case NodeType.Zone
                    cm.MenuItems.Add("Rename", New System.EventHandler(AddressOf Me.RenameNodeHandler))
                    cm.MenuItems.Add("Delete", New System.EventHandler(AddressOf Me.DeleteNodeHandler))
                Case NodeType.ZoneMember
                    cm.MenuItems.Add("Delete", New System.EventHandler(AddressOf Me.DeleteNodeHandler))
            End Select

            cm.Show(Me, p2)


        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this runs on DoubleClick. Right-button double-clicks are ignored. A zone
    ''' or zone set opens the Zone tab in edit mode, and a switch opens the ZoningView tab, each
    ''' keyed by the node's ID.
    ''' </summary>
    Private Sub TreeViewAdv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick
        ' OK, lets get things rolling
        Dim n As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode
        If n Is Nothing Then Exit Sub
        If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Right Then Exit Sub

        '__________________________
        'Add Node Specific things 
        '__________________________
        Dim nt As NodeType = CType(CType(n.Tag, TreeUtils.NodeInfo).Type, NodeType)
        Dim ni As Long = CType(n.Tag, TreeUtils.NodeInfo).NodeID

        Select Case nt

            Case NodeType.Zone
                project.raiseOpenTab(TabName.Zone, NodeType.Zone, OpenMode.Edit, ni, -1, -1)
            Case NodeType.ZoneSet
                project.raiseOpenTab(TabName.Zone, NodeType.ZoneSet, OpenMode.Edit, ni, -1, -1)
            Case NodeType.Switch
                project.raiseOpenTab(TabName.ZoningView, NodeType.Switch, OpenMode.Edit, ni, -1, -1)
        End Select

    End Sub

    ''' <summary>
    ''' Only starts label editing on the selected node; RSM nodes are refused. The new name is
    ''' checked and written in TreeViewAdv1_NodeEditorValidating, which also turns LabelEdit off
    ''' again. Updated is raised at once, before any new name is saved.
    ''' </summary>
    Public Sub RenameNodeHandler(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode
        '___________________________
        ' Add Node Specific things 
        '____________________________
        Dim nt As NodeType = GetNodeType(node)
        Select Case nt

            Case NodeType.RSM
                Exit Sub
            Case NodeType.Zone


            Case NodeType.ZoneMember
        End Select

        Console.WriteLine("Pre: " & node.Text)
        TreeViewAdv1.LabelEdit = True
        TreeViewAdv1.BeginEdit(node)
        RaiseEvent Updated(sender, e)

    End Sub

    ''' <summary>
    ''' Asks for confirmation, for example "Are you sure you want to delete Zone zoneA and all zones
    ''' contained within?". For a zone, zone set or switch, the row is found by the node's ID,
    ''' deleted, and the table's AcceptChanges then commits the removal.
    ''' </summary>
    Public Sub DeleteNodeHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode
        Dim name As String = GetNodeString(node) & " " & node.Text
        If MsgBox("Are you sure you want to delete " & name & " and all zones contained within?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Delete " & GetNodeString(node)) = MsgBoxResult.Yes Then

            '  Deleting zones directly will only be a per-row thing...

            Dim z As ZoneRow
            Dim zs As ZoneSetRow
            Dim sw As FCSwitchRow

            Select Case GetNodeType(node)
                Case NodeType.Zone
                    z = FilerDS.Zone.FindByZoneID(GetNodeID(node))
                    z.Delete()
                    FilerDS.Zone.AcceptChanges()
                Case NodeType.ZoneSet
                    zs = FilerDS.ZoneSet.FindByZoneSetID(GetNodeID(node))
                    zs.Delete()
                    FilerDS.ZoneSet.AcceptChanges()
                Case NodeType.Switch
                    sw = FilerDS.FCSwitch.FindBySwitchID(GetNodeID(node))
                    sw.Delete()
                    FilerDS.FCSwitch.AcceptChanges()
                Case NodeType.ZoneMember
                    FilerDS.ZoneMember.FindByZoneMemberID(GetNodeID(node)).Delete()
                    FilerDS.ZoneMember.AcceptChanges()
            End Select

            ' No handler in this class removes switch nodes on row deletion, so for a switch this
            ' call is what takes the node off the tree.
            node.Remove()
        End If

    End Sub

    ''' <summary>
    ''' Offered only on switch nodes; expands the selected node and every level below it.
    ''' </summary>
    Public Sub ExpandAllBelow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode
        node.ExpandAll()
    End Sub

    ' Handle Zone Table Events
    Private Sub myZoneTable_ZoneRowChanged(ByVal sender As System.Object, ByVal e As ZoneRowChangeEvent) Handles myZoneTable.ZoneRowChanged
        ' Add this zone to tree
        If IsProjInitializing Then Exit Sub

        ' A zone added with a non-null ZoneSetID of 0 or more goes under that zone set's node.
        ' With ZoneSetID 7, it is placed under zone set node 7; with a null ZoneSetID or -1, it
        ' goes under its switch. Exceptions while adding are swallowed, leaving the tree without
        ' that node.
        Select Case e.Action
            Case DataRowAction.Add
                Try

                    If Not e.Row.IsZoneSetIDNull AndAlso e.Row.ZoneSetID >= 0 Then
                        TreeUtils.AddNodeToTree(e.Row.Name, e.Row.ZoneID, NodeType.Zone, e.Row.ZoneSetID, NodeType.ZoneSet, TreeViewAdv1, -1, True)
                    Else
                        TreeUtils.AddNodeToTree(e.Row.Name, e.Row.ZoneID, NodeType.Zone, e.Row.SwitchID, NodeType.Switch, TreeViewAdv1, -1, True)
                    End If

                Catch ex As Exception
                End Try

            ' The node is renamed, then moved to the node for the row's current parent: the zone
            ' set when ZoneSetID is not -1, otherwise the switch. The move is skipped if either
            ' node cannot be found.
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ZoneID, NodeType.Zone, TreeViewAdv1, e.Row.Name)
                ' see if we need to move it
                Dim zoneNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.ZoneID, NodeType.Zone, TreeViewAdv1.Root, True)
                If e.Row.ZoneSetID <> -1 Then
                    Dim targetNode = TreeUtils.FindTreeNodeByID(e.Row.ZoneSetID, NodeType.ZoneSet, TreeViewAdv1.Root, True)
                    If zoneNode IsNot Nothing AndAlso targetNode IsNot Nothing Then zoneNode.Move(targetNode.Nodes)
                Else
                    Dim targetNode = TreeUtils.FindTreeNodeByID(e.Row.SwitchID, NodeType.Switch, TreeViewAdv1.Root, True)
                    If zoneNode IsNot Nothing AndAlso targetNode IsNot Nothing Then zoneNode.Move(targetNode.Nodes)
                End If
            ' Commit and Rollback change nothing visible; every AcceptChanges call in this control
            ' ends up here.
            Case DataRowAction.Commit
                Exit Sub
            Case DataRowAction.Rollback
                Exit Sub

        End Select

    End Sub

    ' Handle ZoneMember Table Events
    Private Sub myZoneMemberTable_ZoneMemberRowChanged(ByVal sender As System.Object, ByVal e As ZoneMemberRowChangeEvent) Handles myZoneMemberTable.ZoneMemberRowChanged

        If IsProjInitializing Then Exit Sub

        ' Detached rows are skipped before an alias is built for them.
        If e.Row.RowState = DataRowState.Detached Then Exit Sub
        ' Add this zonemember to tree
        Dim s As String = helper.CreateSANAlias(e.Row.MemberID, e.Row.MemberType)

        ' A member whose alias cannot be built is reported and its row deleted. The
        ' ZoneMemberRowDeleting handler then removes any node for it.
        If s Is Nothing Then
            MsgBox("Can't create Zone Alias for MemberType: " & e.Row.MemberType & " MemberID: " & e.Row.MemberID)
            e.Row.Delete()
            Exit Sub
        End If

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    ' The member node is placed under the zone node with the row's ZoneID and
                    ' labelled with the alias, not with a stored name.
                    TreeUtils.AddNodeToTree(s, e.Row.ZoneMemberID, NodeType.ZoneMember, e.Row.ZoneID, NodeType.Zone, TreeViewAdv1, -1, True)
                Catch ex As Exception
                End Try

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ZoneMemberID, NodeType.ZoneMember, TreeViewAdv1, s)

            Case DataRowAction.Commit
                Exit Sub
            Case DataRowAction.Rollback
                Exit Sub
        End Select

    End Sub

    ' Handle ZoneMember Table Events
    Private Sub myZoneMemberTable_ZoneMemberRowDeleting(ByVal sender As System.Object, ByVal e As ZoneMemberRowChangeEvent) Handles myZoneMemberTable.ZoneMemberRowDeleting
        ' RowDeleting fires while the row's fields can still be read; once a row is deleted,
        ' ADO.NET throws on reading them, so the ID has to be taken here.
        TreeUtils.DeleteTreeNodeByID(e.Row.ZoneMemberID, NodeType.ZoneMember, TreeViewAdv1)

    End Sub

    ' Handle ZoneSet Table Events
    Private Sub myZoneSetTable_ZoneSetRowChanged(ByVal sender As System.Object, ByVal e As ZoneSetRowChangeEvent) Handles myZoneSetTable.ZoneSetRowChanged
        ' Add this zoneset to tree

        If IsProjInitializing Then Exit Sub

        Select Case e.Action
            Case DataRowAction.Add
                ' A new zone set always goes under its switch node, found by SwitchID.
                TreeUtils.AddNodeToTree(e.Row.Name, e.Row.ZoneSetID, NodeType.ZoneSet, e.Row.SwitchID, NodeType.Switch, TreeViewAdv1, -1, True)


            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ZoneSetID, NodeType.ZoneSet, TreeViewAdv1, e.Row.Name)
            Case DataRowAction.Commit
                Exit Sub
            Case DataRowAction.Rollback
                Exit Sub
        End Select

    End Sub

    ' Handle Switch Table Events
    Private Sub mySwitchTable_FCSwitchRowChanged(ByVal sender As System.Object, ByVal e As FCSwitchRowChangeEvent) Handles mySwitchTable.FCSwitchRowChanged
        Dim name As String = Nothing
        ' Reading fields of a Deleted or Detached row throws, so the label is built only for live
        ' rows; otherwise name stays Nothing. This handler does not check IsProjInitializing, so
        ' switch nodes are added while the project loads, and PopulateZoningViews relies on
        ' finding them.
        If e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached Then name = helper.MakeSwitchLabel(e.Row)

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    ' Switches have no parent, so -1 is passed for both the parent ID and the
                    ' parent type.
                    TreeUtils.AddNodeToTree(name, e.Row.SwitchID, NodeType.Switch, -1, CType(-1, NodeType), TreeViewAdv1, -1, True)

                Catch ex As Exception
                End Try

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.SwitchID, NodeType.Switch, TreeViewAdv1, name)
            Case DataRowAction.Commit
                Exit Sub
            Case DataRowAction.Rollback
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' For a selected zone set, the tab gets the switch ID from the parent node and the zone set
    ''' ID. For example, zone set 5 under switch 2 gives 2, 5, -1. For a selected switch, the zone
    ''' set ID is -1. The node appears only when the new row raises its Add event.
    ''' </summary>
    Public Sub AddZoneMenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selNodeType As NodeType = GetNodeType(TreeViewAdv1.SelectedNode)
        If selNodeType = NodeType.ZoneSet Then
            project.raiseOpenTab(TabName.Zone, NodeType.Zone, OpenMode.Add, GetNodeID(TreeViewAdv1.SelectedNode.Parent), GetNodeID(TreeViewAdv1.SelectedNode), -1)
        ElseIf selNodeType = NodeType.Switch Then
            project.raiseOpenTab(TabName.Zone, NodeType.Zone, OpenMode.Add, GetNodeID(TreeViewAdv1.SelectedNode), -1, -1)
        End If
    End Sub

    ''' <summary>
    ''' Offered only on switch nodes, so the selected node's ID is the switch the new zone set
    ''' belongs to.
    ''' </summary>
    Public Sub AddZoneSetMenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        project.raiseOpenTab(TabName.Zone, NodeType.ZoneSet, OpenMode.Add, GetNodeID(TreeViewAdv1.SelectedNode), -1, -1)
    End Sub

    ''' <summary>
    ''' Editing is ended and LabelEdit switched off before validation, so each rename needs a fresh
    ''' RenameNodeHandler call. A blank or whitespace-only label is cancelled, and the node keeps
    ''' its old text.
    ''' </summary>
    Private Sub TreeViewAdv1_NodeEditorValidating(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv1.NodeEditorValidating
        TreeViewAdv1.EndEdit(False)
        TreeViewAdv1.LabelEdit = False
        Console.WriteLine("Post: " & e.Label)

        '' OK,  Validate label !
        Dim res As MsgBoxResult
        If e.Label.Trim.Length = 0 Then
            e.ContinueEditing = False
            e.Cancel = True
            Exit Sub
        End If

        Dim switchid As Long
        Select Case GetNodeType(e.Node)
            ' Zone names are checked per switch, across all of its zone sets. The switch ID comes
            ' from the parent node, or from the grandparent when the zone sits in a zone set.
            Case NodeType.Zone
                ' see if it's a switch or a zoneset parent
                ' if it's a zoneset get it's switch
                If GetNodeType(e.Node.Parent) = NodeType.Switch Then
                    switchid = GetNodeID(e.Node.Parent)

                ElseIf GetNodeType(e.Node.Parent) = NodeType.ZoneSet Then
                    switchid = GetNodeID(e.Node.Parent.Parent)

                End If
                ' Single quotes are doubled for the DataTable.Select filter, so a label such as
                ' db'1 becomes 'db''1'. Renaming to the current name also matches the zone itself,
                ' so the edit is cancelled and the name stays unchanged.
                If FilerDS.Zone.Select("Name = '" & e.Label.Replace("'", "''") & "' AND SwitchID = " & switchid).Length > 0 Then
                    e.Cancel = True
                    res = MsgBox("Duplicate zone name", MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, "Duplicate name")
                    If res = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                Else
                    ' Writing the name raises a Change action, which ChangeTreeNode reflects; the
                    ' Commit from AcceptChanges is then ignored.
                    Dim z As ZoneRow = FilerDS.Zone.FindByZoneID(TreeUtils.GetNodeID(e.Node))
                    z.BeginEdit()
                    z.Name = e.Label
                    z.EndEdit()
                    z.AcceptChanges()

                End If
            Case NodeType.ZoneSet
                ' Zone sets always sit directly under a switch, so the parent node's ID is the
                ' switch for the duplicate check.
                switchid = GetNodeID(e.Node.Parent)

                If FilerDS.ZoneSet.Select("Name = '" & e.Label.Replace("'", "''") & "' AND SwitchID = " & switchid).Length > 0 Then
                    e.Cancel = True
                    res = MsgBox("Duplicate zoneset name", MsgBoxStyle.Exclamation Or MsgBoxStyle.RetryCancel, "Duplicate name")
                    If res = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                Else
                    Dim zs As ZoneSetRow = FilerDS.ZoneSet.FindByZoneSetID(TreeUtils.GetNodeID(e.Node))
                    zs.BeginEdit()
                    zs.Name = e.Label
                    zs.EndEdit()
                    zs.AcceptChanges()

                End If
        End Select


    End Sub

    Public Sub ProjectInitDone()
        Dim populateTimer As New System.Diagnostics.Stopwatch
        populateTimer.Start()
        ' Sorting runs once, after the build. Nodes are added with SortOrder.None, and
        ' SortWithChildNodes makes the root sort apply at every level.
        PopulateZoningViews()
        TreeViewAdv1.Root.SortOrder = SortOrder.Ascending
        TreeViewAdv1.SortWithChildNodes = True
        TreeViewAdv1.Root.Sort()
        populateTimer.Stop()

    End Sub

    ''' <summary>
    ''' Walks every switch row: its existing node is found, its children are cleared, zone sets are
    ''' added with their zones, and then the switch's own zone rows are added.
    ''' </summary>
    Private Sub PopulateZoningViews()

        Dim s As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim sw As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

        TreeViewAdv1.BeginEdit()
        ' do Zone Set Stuff for each switch
        For Each fcs As FCSwitchRow In FilerDS.FCSwitch.Rows

            ' The switch node must already exist; it is searched for recursively from the root, by
            ' switch ID.
            sw = TreeUtils.FindTreeNodeByID(fcs.SwitchID, NodeType.Switch, TreeViewAdv1.Root, True)
            sw.Nodes.Clear()

            For Each zoneset As ZoneSetRow In fcs.GetZoneSetRows
                s = CType(TreeUtils.AddNodeToTree(zoneset.Name, zoneset.ZoneSetID, NodeType.ZoneSet, sw, -1, SortOrder.None), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
                For Each zr As ZoneRow In zoneset.GetZoneRows()
                    buildZoneNodes(zr, s)
                Next
            Next
            For Each zr As ZoneRow In fcs.GetZoneRows
                If zr.IsZoneSetIDNull OrElse zr.ZoneSetID < 0 Then buildZoneNodes(zr, sw)
            Next
        Next

        TreeViewAdv1.EndEdit()
    End Sub


    ''' <summary>
    ''' Adds the zone node under the given parent, then one child per member row, each labelled by
    ''' CreateSANAlias from its member ID and type.
    ''' </summary>
    Private Sub buildZoneNodes(ByVal zr As ZoneRow, ByVal parentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim s As String
        Dim sw As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        sw = CType(TreeUtils.AddNodeToTree(zr.Name, zr.ZoneID, NodeType.Zone, parentNode, -1, SortOrder.None), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        For Each zm As ZoneMemberRow In zr.GetZoneMemberRows
            s = helper.CreateSANAlias(zm.MemberID, zm.MemberType)
            TreeUtils.AddNodeToTree(s, zm.ZoneMemberID, NodeType.ZoneMember, sw, -1, SortOrder.None)
        Next
    End Sub

    Private Sub myZoneTable_ZoneRowDeleting(ByVal sender As Object, ByVal e As ZoneRowChangeEvent) Handles myZoneTable.ZoneRowDeleting
        ' Runs before the row is deleted, so ZoneID is still readable to find the node.
        TreeUtils.DeleteTreeNodeByID(e.Row.ZoneID, NodeType.Zone, TreeViewAdv1)
    End Sub

    Private Sub myZoneSetTable_ZoneSetRowDeleting(ByVal sender As Object, ByVal e As ZoneSetRowChangeEvent) Handles myZoneSetTable.ZoneSetRowDeleting
        ' Runs before the row is deleted, so ZoneSetID is still readable to find the node.
        TreeUtils.DeleteTreeNodeByID(e.Row.ZoneSetID, NodeType.ZoneSet, TreeViewAdv1)
    End Sub

End Class
