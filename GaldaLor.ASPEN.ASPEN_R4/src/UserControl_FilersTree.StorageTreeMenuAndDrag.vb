Imports CalreRix
Imports CalreRix.FilerDataSet
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

#Region "Event Handlers"

    ''' <summary>
    ''' Builds a new context menu on each right-click: first items for adding children of the
    ''' clicked type, then the shared Rename/Delete/Copy/Paste/Expand items. Right-clicking a node
    ''' also makes it the selected node, so handlers that act on SelectedNode act on the clicked
    ''' node.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Storage.MouseUp
        If (e.Button = Windows.Forms.MouseButtons.Right) Then 'To handle context-menu functionality.
            Dim contextMenu_Tree_Network As ContextMenu = New ContextMenu
            Dim localMousePosition = New Point(e.X, e.Y)
            ' GetNodeAtPoint takes coordinates relative to the tree, so the raw mouse position is
            ' used without conversion.
            Dim node As TreeNodeAdv = TreeViewAdv_Storage.GetNodeAtPoint(localMousePosition)
            Dim nodeInfo As NodeInfo
            If node Is Nothing Then
                ' A click on empty space gets an UNDEFINED NodeInfo with ID 0, which leads to the
                ' "Add Controller" item below.
                nodeInfo = New NodeInfo(NodeType.UNDEFINED, 0)
            Else
                nodeInfo = node.Tag
                If Not node.Equals(TreeViewAdv_Storage.SelectedNode) Then
                    TreeViewAdv_Storage.SelectedNode = node
                End If
            End If
            ' The point goes from tree coordinates to screen coordinates and then into this
            ' control's coordinates, because the menu is shown relative to Me, not to the tree.
            Dim screenPosition As Point = TreeViewAdv_Storage.PointToScreen(localMousePosition)
            Dim clientPosition As Point = PointToClient(screenPosition)
            ' Set when a node's own items must make up the whole menu; it turns off the shared
            ' block below.
            Dim bSkipCommonItems As Boolean = False

            contextMenu_Tree_Network.MenuItems.Clear()

            'First, add context menu items for adding new child templates
            Select Case nodeInfo.Type
                Case NodeType.Aggregate
                    ' The root volume item is added only when helper.ControllerHasRootVolume
                    ' returns False for this node's ID, so a second vol0 is never offered.
                    contextMenu_Tree_Network.MenuItems.Add("Add Flexvol", New System.EventHandler(AddressOf MenuHandler_Add_Flexvol))

                    'Only offer to add root volume, if one does not exist.
                    If helper.ControllerHasRootVolume(GetNodeID(node)) = False Then _
                        contextMenu_Tree_Network.MenuItems.Add("Add root volume (vol0)", New System.EventHandler(AddressOf MenuHandler_Add_RootVolume))

                ' Cluster nodes get no items of their own; the shared block then adds only Delete,
                ' Expand All and Collapse All, because Rename, Copy and Paste are excluded for
                ' clusters.
                Case NodeType.Cluster

                Case NodeType.Controller
                    ' A controller also gets Rename below if it is not an existing object, but
                    ' never Delete or Copy, so "Delete All Aggregates" is its only removal action.
                    contextMenu_Tree_Network.MenuItems.Add("Add Aggregate", New System.EventHandler(AddressOf MenuHandler_Add_Aggregate))
                    contextMenu_Tree_Network.MenuItems.Add("-")
                    contextMenu_Tree_Network.MenuItems.Add("Delete All Aggregates", New System.EventHandler(AddressOf DeleteAllAggregatesHandler))

                ' LUN nodes get only the shared items, and without Expand All and Collapse All,
                ' since a LUN has no children.
                Case NodeType.LUN

                Case NodeType.UNDEFINED
                    contextMenu_Tree_Network.MenuItems.Add("Add Controller", New System.EventHandler(AddressOf MenuHandler_Add_Controller))

                Case NodeType.Qtree

                    Dim q As QtreeRow
                    ' The qtree row is used directly, so it must exist for the node's ID.
                    q = FilerDS.Qtree.FindByQtreeID(nodeInfo.NodeID)

                    ' A relationship counts as set when its ID is not null and is 0 or more; for
                    ' example, SnapMirrorId 0 sets the flag, while -1 or a null value does not.
                    ' Each side checks for null before it reads the value, so the
                    ' non-short-circuit Or is fine here.
                    If (Not (q.IsSnapMirrorIdNull) AndAlso q.SnapMirrorId > -1) Or (Not (q.IsSnapVaultIdNull) AndAlso q.SnapVaultId > -1) Then
                        contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                        ' Such a qtree gets only Rename: no Add LUN and none of the Delete, Copy,
                        ' Paste or expand items.
                        bSkipCommonItems = True
                    Else
                        contextMenu_Tree_Network.MenuItems.Add("Add LUN", New System.EventHandler(AddressOf MenuHandler_Add_LUN))
                    End If


                Case NodeType.FlexVol
                    ' Flexvols can take both qtrees and LUNs as children, then a separator and the
                    ' root-volume action.
                    contextMenu_Tree_Network.MenuItems.Add("Add Qtree", New System.EventHandler(AddressOf MenuHandler_Add_Qtree))
                    contextMenu_Tree_Network.MenuItems.Add("Add LUN", New System.EventHandler(AddressOf MenuHandler_Add_LUN))

                    'New menu items: added on 12/22/2010
                    contextMenu_Tree_Network.MenuItems.Add("-")
                    contextMenu_Tree_Network.MenuItems.Add("Set as Root Volume", New System.EventHandler(AddressOf MenuHandler_SetRootVolume))

                Case NodeType.APPGROUP
                    contextMenu_Tree_Network.MenuItems.Add("Add Qtree")
                    contextMenu_Tree_Network.MenuItems.Add("Add LUN")
            End Select

            'now everytime add a common context items for every node
            'like Delete/Rename/Copy/Paste

            'these 3 items  Paste/Delete/Rename everytime can be enabled, disabled as needed
            If Not bSkipCommonItems AndAlso FilerDS.Filer.Rows.Count > 0 Then
                ' A separator is added only when items of the node's own type come first, so the
                ' menu never starts with a separator.
                If contextMenu_Tree_Network.MenuItems.Count > 0 Then contextMenu_Tree_Network.MenuItems.Add("-")
                ' Paste stays off unless a copied node exists and a node was right-clicked.
                Dim bPaste_Enable As Boolean = False
                If Not oldSelectCopyNode Is Nothing And Not node Is Nothing Then
                    ' The check is by reference, so a copied qtree pasted onto its own flexvol
                    ' turns Paste on without calling IsDroppable.
                    If oldSelectCopyNode.Parent Is node Then
                        bPaste_Enable = True 'Copy/Cut nodes & intended target have the same parent!
                    ElseIf IsDroppable(oldSelectCopyNode, node, 0) Then
                        bPaste_Enable = True 'Okay, target can accept the copy/cut node!
                    End If
                End If

                ' Rename is offered only for objects whose data row has ExistingObject False;
                ' clusters never get it, and types not listed do if a node was clicked. Each lookup reads its row
                ' by GetNodeID(node) and uses it directly, so a matching row is required.
                Select Case nodeInfo.Type
                    Case NodeType.Cluster
                        'do nothing; Rename/Copy/Paste not allowed on the Cluster node!
                    Case NodeType.Controller
                        'existing object controllers cannot be renamed here (should be renamed under General)
                        Dim f As FilerRow
                        f = FilerDS.Filer.FindByFilerID(GetNodeID(node))
                        If Not f.ExistingObject Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                    Case NodeType.Aggregate
                        Dim a As AggregateRow
                        a = FilerDS.Aggregate.FindByAggregateID(GetNodeID(node))
                        If Not a.ExistingObject Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                    Case NodeType.FlexVol
                        Dim f As FlexVolRow
                        f = FilerDS.FlexVol.FindByFlexVolID(GetNodeID(node))
                        If Not f.ExistingObject Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                    Case NodeType.Qtree
                        Dim q As QtreeRow
                        q = FilerDS.Qtree.FindByQtreeID(GetNodeID(node))
                        If Not q.ExistingObject Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                    Case NodeType.LUN
                        Dim l As LUNRow
                        l = FilerDS.LUN.FindByLUNID(GetNodeID(node))
                        If Not l.ExistingObject Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                    Case Else
                        If Not node Is Nothing Then contextMenu_Tree_Network.MenuItems.Add("Rename", New System.EventHandler(AddressOf RenameNodeHandler))
                End Select

                ' Controllers never get Delete, and controllers and clusters never get Copy.
                If Not node Is Nothing AndAlso nodeInfo.Type <> NodeType.Controller Then _
                    contextMenu_Tree_Network.MenuItems.Add("Delete", New System.EventHandler(AddressOf DeleteNodeHandler))
                If (Not node Is Nothing AndAlso nodeInfo.Type <> NodeType.Controller AndAlso nodeInfo.Type <> NodeType.Cluster) Then _
                    contextMenu_Tree_Network.MenuItems.Add("Copy", New System.EventHandler(AddressOf NodeCopyHandler))

                ' Paste is never offered on a cluster, even when bPaste_Enable is True.
                If nodeInfo.Type <> NodeType.Cluster And bPaste_Enable = True Then _
                    contextMenu_Tree_Network.MenuItems.Add("Paste", New System.EventHandler(AddressOf NodePasteHandler))

                If nodeInfo.Type <> NodeType.LUN Then
                    contextMenu_Tree_Network.MenuItems.Add("Expand All", New System.EventHandler(AddressOf StorageExpandAllBelow))
                    contextMenu_Tree_Network.MenuItems.Add("Collapse All", New System.EventHandler(AddressOf StorageCollapseAllBelow))
                End If
            End If


            ' The menu is shown at the point converted into this control's coordinates, which
            ' matches the Me argument.
            contextMenu_Tree_Network.Show(Me, clientPosition)
        End If
    End Sub

    ''' <summary>
    ''' Runs on DoubleClick despite its name, and raises a detail event for the selected node with
    ''' its ID. Clusters and controllers share ShowControllerEventArgs and differ only by
    ''' IsController; UNDEFINED and APPGROUP nodes raise nothing.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_Click(sender As Object, e As EventArgs) Handles TreeViewAdv_Storage.DoubleClick
        Dim node As TreeNodeAdv = TreeViewAdv_Storage.SelectedNode

        If node Is Nothing Then Exit Sub

        Dim nodeInfo As NodeInfo = node.Tag

        Dim nodeType As NodeType = nodeInfo.Type
        Dim nodeID As Long = CType(node.Tag, NodeInfo).NodeID

        Select Case nodeType
            Case NodeType.CLUSTER
                Dim sce As ShowControllerEventArgs
                sce = New ShowControllerEventArgs(nodeID)
                sce.IsController = False
                RaiseEvent ShowCluster(Me, sce)

            Case NodeType.Controller
                Dim sce As ShowControllerEventArgs
                sce = New ShowControllerEventArgs(nodeID)
                sce.IsController = True
                RaiseEvent ShowController(Me, sce)
            Case NodeType.Aggregate
                Dim sae As ShowAggrEventArgs
                sae = New ShowAggrEventArgs(nodeID)
                RaiseEvent ShowAggr(e, sae)
            Case NodeType.FlexVol
                Dim sfe As ShowFlexvolEventArgs
                sfe = New ShowFlexvolEventArgs(nodeID)
                RaiseEvent ShowFlexVol(e, sfe)
            Case NodeType.Qtree
                Dim sqe As ShowQtreeEventArgs
                sqe = New ShowQtreeEventArgs(nodeID)
                RaiseEvent ShowQtree(e, sqe)
            Case NodeType.LUN
                Dim sle As ShowLUNEventArgs
                sle = New ShowLUNEventArgs(nodeID)
                RaiseEvent ShowLUN(e, sle)
        End Select
    End Sub

    ''' <summary>
    ''' Runs on a single Click and maps the node type to a SummaryViews value. Qtrees and other
    ''' types leave sspe as Nothing, so no event is raised; for example, a single click on a qtree
    ''' does nothing here, while a double click raises ShowQtree.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_Select(sender As Object, e As EventArgs) Handles TreeViewAdv_Storage.Click
        Dim node As TreeNodeAdv = TreeViewAdv_Storage.SelectedNode
        If node Is Nothing Then Exit Sub

        Dim nodeInfo As NodeInfo = node.Tag
        Dim nodeType As NodeType = nodeInfo.Type
        Dim nodeID As Long = CType(node.Tag, NodeInfo).NodeID
        Dim sspe As ShowSummaryPanelEventArgs = Nothing

        Select Case nodeType
            Case NodeType.CLUSTER
                sspe = New ShowSummaryPanelEventArgs(nodeID, SummaryViews.ClusterDetailsView)
            Case NodeType.Controller
                sspe = New ShowSummaryPanelEventArgs(nodeID, SummaryViews.ControllerDetailsView)
            Case NodeType.Aggregate
                sspe = New ShowSummaryPanelEventArgs(nodeID, SummaryViews.AggregatesView)
            Case NodeType.FlexVol
                sspe = New ShowSummaryPanelEventArgs(nodeID, SummaryViews.FlexVolView)
            Case NodeType.LUN
                sspe = New ShowSummaryPanelEventArgs(nodeID, SummaryViews.LunView)
        End Select

        If Not sspe Is Nothing Then
            RaiseEvent ShowSummaryPanel(e, sspe)
        End If
    End Sub

    ''' <summary>
    ''' Drop test for the storage tree. Drags from another tree are turned down first. A missing
    ''' target, the source's own parent (where nothing would change) and the source itself are
    ''' turned down next; every other case goes to IsDroppable. When KeyState is left out, Nothing
    ''' makes it 0 for a Long.
    ''' </summary>
    Private Function StorageTreeCanDrop(sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, destinationNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, Optional ByVal KeyState As Long = Nothing) As Boolean
        Try
            'no sense in checking anything if we're dragging something to a different treeview.
            If Not sourceNode.TreeView Is TreeViewAdv_Storage Then
                Return False
            End If

            'if the destiniation is null (such as when you drag to the path to the left of the visible text in the tree (white)
            'or if the destination node is equal to the source node's parent, we don't need to check anything else
            If destinationNode Is Nothing OrElse
                destinationNode Is sourceNode.Parent OrElse
                destinationNode Is sourceNode Then
                Return False
            End If

            Return IsDroppable(sourceNode, destinationNode, KeyState)

        Catch ex As Exception
            ' After HandleEx the function ends without a Return, so it yields False and the drop
            ' is refused.
            ASPEN_Util.HandleEx(ex)
        End Try
    End Function

    ''' <summary>
    ''' Only aggregates, flexvols, qtrees and LUNs may start a drag. Clusters, controllers,
    ''' UNDEFINED and APPGROUP nodes may not, and any other type ends the function without a Return,
    ''' which yields False.
    ''' </summary>
    Private Function StorageIsMovable(node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Boolean
        Dim nodeInfo As NodeInfo
        Dim nodeType As NodeType
        Dim nodeID As Long

        nodeInfo = CType(node.Tag, NodeInfo)
        nodeType = nodeInfo.Type
        nodeID = GetNodeID(node)

        Select Case nodeType
            Case NodeType.Aggregate
                Return True

            Case NodeType.CLUSTER
                Return False

            Case NodeType.Controller
                Return False

            Case NodeType.LUN
                Return True

            Case NodeType.UNDEFINED
                Return False

            Case NodeType.Qtree
                Return True

            Case NodeType.FlexVol
                Return True

            Case NodeType.APPGROUP
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Reports the ExistingObject flag from the data row for aggregates, LUNs, qtrees and flexvols;
    ''' every other type counts as not existing. DragOver uses this to stop existing objects from
    ''' being moved.
    ''' </summary>
    Private Function StorageIsExistingObject(node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Boolean
        Dim nodeInfo As NodeInfo
        Dim nodeType As NodeType
        Dim nodeID As Long

        nodeInfo = CType(node.Tag, NodeInfo)
        nodeType = nodeInfo.Type
        nodeID = GetNodeID(node)

        Select Case nodeType
            Case NodeType.Aggregate

                If FilerDS.Aggregate.FindByAggregateID(nodeID).ExistingObject = True Then
                    Return True
                Else
                    Return False
                End If

            Case NodeType.CLUSTER
                Return False

            Case NodeType.Controller
                Return False

            Case NodeType.LUN

                If FilerDS.LUN.FindByLUNID(nodeID).ExistingObject = True Then
                    Return True
                Else
                    Return False
                End If

            Case NodeType.UNDEFINED
                Return False

            Case NodeType.Qtree

                If FilerDS.Qtree.FindByQtreeID(nodeID).ExistingObject = True Then
                    Return True
                Else
                    Return False
                End If
            Case NodeType.FlexVol

                If FilerDS.FlexVol.FindByFlexVolID(nodeID).ExistingObject = True Then
                    Return True
                Else
                    Return False
                End If
            Case NodeType.APPGROUP
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Runs on each mouse move during a drag and sets the drop effect. Every selected node must be
    ''' allowed onto the hovered node; the first one that is refused stops the loop and refuses the
    ''' whole drop.
    ''' </summary>
    Private Sub treeViewAdv_Storage_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_Storage.DragOver
        Dim canDrop As Boolean = True
        Dim destinationNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing
        Dim tv As Syncfusion.Windows.Forms.Tools.TreeViewAdv
        tv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        Dim traversalPosition As Point
        traversalPosition = tv.PointToClient(New Point(e.X, e.Y))

        ' Cleared on each pass and filled in again only when the drag carries a TreeNodeAdv, so
        ' the position query never sees a node left over from an earlier drag.
        currentSourceNode = Nothing

        'For auto copy/move
        bCopyMoveMode = 0

        If e.Data.GetDataPresent(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv)) Then
            destinationNode = tv.GetNodeAtPoint(traversalPosition)

            ' We allow each selected node we're dragging to be dropped into the destination node.
            'if any one of the nodes we're dragging CAN NOT be dropped into the destination node, then we'll 
            'disallow the drop entirely

            Dim curSelection As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
            ' canDrop starts as True, so a selection whose nodes are all skipped by the parent
            ' check below still allows the drop.
            For Each curSelection In TreeViewAdv_Storage.SelectedNodes

                ' If at least one of the source nodes, when dragged by the user, is not a sibling of the node that the user
                ' is moving the mouse over (destinationNode), then these sources can be dropped there.
                ' Otherwise, if the sources are all siblings (parent is the same as the destination parent) then
                ' we can't drop those sources. (for example, you can't drag "Qtree1" & "Qtree2" to "Qtree3", if all three
                ' are on the same level in the tree.

                If Not curSelection.Parent.IsSelected Then
                    canDrop = StorageTreeCanDrop(curSelection, destinationNode, e.KeyState)

                    'For Manual assignment of a LUN or Qtree, we can only drop an object that does not exist already.
                    If e.KeyState <> 5 And e.KeyState <> 33 And StorageIsExistingObject(curSelection) = True Then _
                        canDrop = False
                End If
                If canDrop = False Then Exit For 'If any source selection is not allowed to drop, then don't allow the drop of any at all
            Next

            ' Stores the node that ItemDrag put into the drag data, whether or not the drop was
            ' allowed, for the position query to use.
            currentSourceNode = e.Data.GetData(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv))
        Else
            canDrop = False
        End If

        If canDrop Then
            ' The same two key states that allow existing objects through also pick Copy over
            ' Move.
            If (e.KeyState = 5 Or e.KeyState = 33) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

        ' The highlight is updated even when the drop is refused; destinationNode is Nothing when
        ' the drag carries no tree node.
        treeViewStorageDragHighlightTracker.SetHighlightNode(destinationNode, traversalPosition)
    End Sub

    ''' <summary>
    ''' Sets how tall the "before" zone is on the hovered node and whether its selection highlight
    ''' shows. Both depend on currentSourceNode, which DragOver sets.
    ''' </summary>
    Private Sub TreeDragDrop_Storage_QueryAllowedPositionsForNode(sender As Object, e As Syncfusion.Windows.Forms.Tools.QueryAllowedPositionsEventArgs)
        'This subroutine adjusts the height/sensitivity of upper/lower dragging where it would indicate above the 
        'current Control node hovered (say, Before LUN0 but after Qtree100) or below the current Control node hovered
        'over (say: After Qtree 100 but Before aggr1). When you hover over any Filer Control node
        'you can click in the upper 1/4 of the node to get the "before" indicator (highlighted) or in the lower node 1/4
        'to get the "after' indicator (highlighted) with this logic implemented!
        Console.WriteLine("hi, query allowed positions for node")

        If IsDroppable(currentSourceNode, e.HighlightNode, 0) = False Then
            ' For a refused node the top zone is half the node's height and the highlight is off;
            ' for example, a 20-pixel node gets a 10-pixel zone here instead of the 5 pixels
            ' below.
            treeViewStorageDragHighlightTracker.EdgeSensitivityOnTop = e.HighlightNode.Bounds.Height / 2
            e.ShowSelectionHighlight = False
            Return
        End If

        treeViewStorageDragHighlightTracker.EdgeSensitivityOnTop = e.HighlightNode.Bounds.Height / 4

        ' The highlight test depends on which tree the drag began in; a source from neither tree
        ' leaves ShowSelectionHighlight unchanged.
        If currentSourceNode.TreeView Is TreeViewAdv_Storage Then
            e.ShowSelectionHighlight = StorageTreeCanDrop(currentSourceNode, e.HighlightNode)
        ElseIf currentSourceNode.TreeView Is TreeViewAdv_Network Then
            e.ShowSelectionHighlight = NetworkTreeCanDrop(currentSourceNode, e.HighlightNode)
        End If
    End Sub

    ''' <summary>
    ''' Saves the current text before every edit. Cluster nodes have the edit ended at once, so they
    ''' cannot be renamed in place, which matches the context menu never offering Rename on them.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_BeforeEdit(sender As Object, e As TreeNodeAdvBeforeEditEventArgs) Handles TreeViewAdv_Storage.BeforeEdit

        beforeVal = e.Node.Text
        Dim nodeInfo As NodeInfo

        nodeInfo = CType(e.Node.Tag, NodeInfo)

        If nodeInfo.Type = NodeType.Cluster Then
            TreeViewAdv_Storage.EndEdit()
        End If

    End Sub

    ''' <summary>
    ''' e.Item holds an array of nodes, but only the first one is checked and passed as drag data.
    ''' If it cannot be moved, no drag starts at all. Both Copy and Move are offered, and DragOver
    ''' picks the effect from the key state.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_ItemDrag(sender As Object, e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv_Storage.ItemDrag
        Dim metadataTree As Syncfusion.Windows.Forms.Tools.TreeViewAdv
        Dim draggedMetadataTree As Syncfusion.Windows.Forms.Tools.TreeNodeAdv()
        Dim metadataTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        metadataTree = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        draggedMetadataTree = TryCast(e.Item, Syncfusion.Windows.Forms.Tools.TreeNodeAdv())
        metadataTreeNode = draggedMetadataTree(0)

        If StorageIsMovable(metadataTreeNode) Then
            metadataTree.DoDragDrop(metadataTreeNode, DragDropEffects.Copy Or DragDropEffects.Move)
        End If
    End Sub
    ''' <summary>
    ''' Pressing Escape cancels the drag; in every other case the Action is left as it was.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_QueryContinueDrag(sender As Object, e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv_Storage.QueryContinueDrag
        If e.EscapePressed Then
            e.Action = DragAction.Cancel
        End If
    End Sub


#End Region

#Region "Events"
    ' Shows data about the controller, minus the Storage info.   

    ' Shows data about the flexvol

    ' Shows data about the aggr

    ' Shows controller details.

    ' Shows LUN

    ' Shows Qtree

    ' Shows the summary view in the middle section given a selection in the tree.

#End Region

End Class
