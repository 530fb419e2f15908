Imports CalreRix
Imports Syncfusion.Windows.Forms.Tools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Keeps storage, network and MultiStore trees on tab pages, reads and edits the FilerDS tables
    ''' behind them, and raises Show and Updated events so the host screen can react. On the
    ''' MultiStore tree, a right-click builds a context menu from the clicked node's type, and a
    ''' double-click raises the Show event that matches the node. A drag starts in ItemDrag only for
    ''' movable nodes and is checked in DragOver, which stores currentSourceNode for the
    ''' allowed-positions handler; DragDrop then moves the node and rewrites the matching data row.
    ''' Hovering the network tree builds an interface tooltip. This tracker draws the MultiStore
    ''' drag highlight, and DragDrop reads the drop target and drop position from it, so DragOver
    ''' must update it first.
    ''' </summary>
    Private treeViewMultiStoreDragHighlightTracker As TreeViewAdvDragHighlightTracker

    Private treeViewNetworkDragHighlightTracker As TreeViewAdvDragHighlightTracker

    Private treeViewStorageDragHighlightTracker As TreeViewAdvDragHighlightTracker

    'Required by the Windows Form Designer

    Private panel1 As System.Windows.Forms.Panel
    Private label20 As System.Windows.Forms.Label
    Private label19 As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private colorDialog1 As System.Windows.Forms.ColorDialog
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private scrollersFrame1 As Syncfusion.Windows.Forms.ScrollersFrame
    Friend WithEvents CheckBoxAdv1 As Syncfusion.Windows.Forms.Tools.CheckBoxAdv
    Private listViewItem1 As ListViewItem
    Private beforeVal As String
    Private copyNodeType As CalreRix.SDS_Globals.NodeType
    Private pasteNodeType As CalreRix.SDS_Globals.NodeType
    Private myNetworkDict As Dictionary(Of Long, Object)
    Private treeviewdiskshelfHighlighterTrack As TreeViewAdvDragHighlightTracker
    ''' <summary>
    ''' Last network node a tooltip was built for, so MouseMove rebuilds the tooltip only when the
    ''' pointer reaches a different node.
    ''' </summary>
    Private oldSelectedNode As TreeNodeAdv
    Private oldSelectCopyNode As TreeNodeAdv

    ''' <summary>
    ''' Updated is raised after MultiStore drops and after the delete handler runs, with Nothing as
    ''' its arguments after a drop.
    ''' </summary>
    Public Event Updated As UpdatedEventHandler
    Public Event ShowCluster As ShowClusterEventHandler
    Public Event ShowFlexVol As ShowFlexVolEventHandler
    Public Event ShowMultiStore As ShowMultiStoreEventHandler
    Public Event ShowAggr As ShowAggrEventHandler
    Public Event ShowController As ShowControllerEventHandler
    Public Event ShowiGroup As ShowiGroupEventHandler
    Public Event ShowDisks As ShowDisksEventHandler
    Public Event ShowLUN As ShowLUNEventHandler
    Public Event ShowQtree As ShowQtreeEventHandler
    Public Event ClearTree As ClearTreeEventHandler
    Public Event ShowInterface As ShowInterfaceEventHandler
    Public Event ShowSummaryPanel As ShowSummaryPanelEventHandler

    ''' <summary>
    ''' Set on every MultiStore DragOver, and cleared there when the data holds no TreeNodeAdv and
    ''' again on drop; the allowed-positions handler reads it to tell which tree the drag came from.
    ''' </summary>
    Private currentSourceNode As TreeNodeAdv

    ''' <summary>
    ''' Node that was right-clicked to open the MultiStore context menu; Nothing for empty space.
    ''' </summary>
    Private contextMenuNode As TreeNodeAdv

    ''' <summary>
    ''' Gives the MultiStore tracker the shared highlighter color for its insertion marker.
    ''' </summary>
    Private Sub treeView_Multistore_DragHighlightTracker_QueryDragInsertInfo(ByVal sender As System.Object, ByVal args As Syncfusion.Windows.Forms.Tools.QueryDragInsertInfoEventArgs)
        args.DragInsertColor = highlighter
    End Sub

    ''' <summary>
    ''' Menu handler that acts on the current selection: the right-clicked node, or the node selected
    ''' beforehand when the right-click was on empty space. It does nothing when no node is selected.
    ''' </summary>
    Public Sub MultiStoreExpandAllBelow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myselectedNode As TreeNodeAdv = Me.TreeViewAdv_MultiStore.SelectedNode
        If Not IsNothing(myselectedNode) Then

            myselectedNode.ExpandAll()

        End If

    End Sub
    Public Sub MultiStoreCollapseAllBelow(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myselectedNode As TreeNodeAdv = Me.TreeViewAdv_MultiStore.SelectedNode
        If Not IsNothing(myselectedNode) Then

            myselectedNode.CollapseAll()

        End If
    End Sub

    ''' <summary>
    ''' Right-click menus are offered only after at least one StorageSystem row exists, so an empty
    ''' design shows no menu. A right-clicked node is made the selected one, so the menu handlers
    ''' that act on the selected node act on it.
    ''' </summary>
    Private Sub TreeViewAdv_MultiStore_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_MultiStore.MouseUp
        Dim tree As TreeViewAdv = TryCast(sender, TreeViewAdv)
        If e.Button = Windows.Forms.MouseButtons.Right And FilerDS.StorageSystem.Rows.Count > 0 Then
            Dim contextMenu1 As ContextMenu = New ContextMenu()
            Dim p As Point = New Point(e.X, e.Y)

            Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv_MultiStore.GetNodeAtPoint(p)
            contextMenuNode = selectedNode
            Dim selectedNodeinfo As TreeUtils.NodeInfo
            ' A click on empty space is treated as a Controller node with ID 0, so it yields the
            ' "Add Controller" entry.
            If (selectedNode Is Nothing) Then
                selectedNodeinfo = New TreeUtils.NodeInfo(SDS_Globals.NodeType.Controller, 0)
            Else
                ' Every node's Tag must hold a TreeUtils.NodeInfo, or this cast throws.
                selectedNodeinfo = CType(selectedNode.Tag, TreeUtils.NodeInfo)
                If Not selectedNode.Equals(Me.TreeViewAdv_MultiStore.SelectedNode) Then
                    Me.TreeViewAdv_MultiStore.SelectedNode = selectedNode
                End If
            End If

            ' The point is taken from tree client coordinates to screen coordinates and back into
            ' this control's coordinates, because the menu is shown relative to Me and not to the
            ' tree.
            Dim sPoint As Point = Me.TreeViewAdv_MultiStore.PointToScreen(p)
            Dim clientPoint As Point = Me.PointToClient(sPoint)
            contextMenu1.MenuItems.Clear()
            Select Case selectedNodeinfo.Type
                Case SDS_Globals.NodeType.Cluster

                Case SDS_Globals.NodeType.StorageSystem
                    contextMenu1.MenuItems.Add("Add IP Space", AddressOf Me.add_ipspace_via_multistore_menu_handler)
                    If CalreRix.SDS_Globals.Feature_Advanced Then
                        contextMenu1.MenuItems.Add("Add vFiler", AddressOf Me.MenuHandler_Add_vFiler)
                    End If

                Case SDS_Globals.NodeType.Controller
                    contextMenu1.MenuItems.Add("Add Controller", AddressOf Me.MenuHandler_Add_Controller)

                Case SDS_Globals.NodeType.FlexVol
                    contextMenu1.MenuItems.Add("Make Root Storage Unit", AddressOf Me.flag_as_MultiStore_root)
                Case SDS_Globals.NodeType.TradVol
                    contextMenu1.MenuItems.Add("Add Qtree")
                    contextMenu1.MenuItems.Add("Add LUN")
            End Select
            contextMenu1.MenuItems.Add("-")

            ' Rename and Delete are offered only for MultiStore nodes, and never for the node
            ' whose text is "vfiler0".
            If selectedNodeinfo.Type = SDS_Globals.NodeType.MultiStore Then
                'If root node is selected, it cannot be renamed or deleted
                If selectedNode.Text <> "vfiler0" Then
                    contextMenu1.MenuItems.Add("Rename", AddressOf RenameNodeHandler)
                    contextMenu1.MenuItems.Add("Delete", AddressOf Me.MultiStoreDeleteNodeHandler)
                End If
            End If
            ' Every type except LUN gets Expand All and Collapse All, so the menu always ends with
            ' a separator, even when no type-specific items were added.
            If selectedNodeinfo.Type <> SDS_Globals.NodeType.LUN Then
                contextMenu1.MenuItems.Add("Expand All", AddressOf Me.MultiStoreExpandAllBelow)
                contextMenu1.MenuItems.Add("Collapse All", AddressOf Me.MultiStoreCollapseAllBelow)
            End If

            contextMenu1.MenuItems.Add("-")

            contextMenu1.Show(Me, clientPoint)

        End If

    End Sub

    ''' <summary>
    ''' Handles DoubleClick despite its name, and acts on the selected node; node types not listed
    ''' below raise nothing.
    ''' </summary>
    Private Sub TreeViewAdv_MultiStore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv_MultiStore.DoubleClick
        Dim id As Long
        Dim nt As CalreRix.SDS_Globals.NodeType
        Dim myselectedNode As TreeNodeAdv = Me.TreeViewAdv_MultiStore.SelectedNode
        If IsNothing(myselectedNode) Then

        Else
            nt = CType(myselectedNode.Tag, TreeUtils.NodeInfo).Type
            id = CType(myselectedNode.Tag, TreeUtils.NodeInfo).NodeID
            Select Case nt

                Case SDS_Globals.NodeType.Cluster
                    ' Cluster and StorageSystem share ShowControllerEventArgs, told apart by
                    ' IsController, and go to separate events.
                    Dim args2 As New CalreRix.ShowControllerEventArgs(id)
                    args2.IsController = False
                    RaiseEvent ShowCluster(Me, args2)

                Case SDS_Globals.NodeType.StorageSystem
                    Dim args2 As New CalreRix.ShowControllerEventArgs(id)
                    args2.IsController = True

                    RaiseEvent ShowController(Me, args2)

                Case SDS_Globals.NodeType.MultiStore
                    ' -1 is passed as the first argument and the vFiler ID as the second.
                    Dim args As New CalreRix.ShowMultiStoreEventArgs(-1, id)
                    RaiseEvent ShowMultiStore(Me, args)

                Case SDS_Globals.NodeType.FlexVol

                    Dim args As New CalreRix.ShowFlexvolEventArgs(id)
                    RaiseEvent ShowFlexVol(Me, args)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Adds an IP space only under a StorageSystem node, taking that node's ID as FilerID; any
    ''' other selection shows a message and stops before the dialog opens.
    ''' </summary>
    Public Sub add_ipspace_via_multistore_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dipspace As New dialogIPSpace
        Dim filerID As Long
        Dim idrow As FilerDataSet.IPSpaceRow
        Dim myDialogResult As DialogResult
        Dim selectedNode As TreeNodeAdv = contextMenuNode

        Dim selectedNodeParent As TreeNodeAdv = selectedNode.Parent
        filerID = 0
        If Me.GetNodeType(selectedNode) = SDS_Globals.NodeType.StorageSystem Then
            filerID = Me.GetNodeID(selectedNode)
        Else
            MsgBox("uh-oh... ipspace parent is not a controller.")
            Exit Sub
        End If
        ' A cancelled dialog leaves FilerDS untouched.
        myDialogResult = dipspace.ShowDialog()
        If myDialogResult <> DialogResult.OK Then
            Exit Sub
        End If

        ' Only a row is added to the IPSpace table; no tree node is created in this method.
        idrow = FilerDS.IPSpace.NewIPSpaceRow
        idrow.FilerID = filerID
        idrow.Name = dipspace.TextBox_IPSpace.Text
        FilerDS.IPSpace.AddIPSpaceRow(idrow)

    End Sub


#Region "MultiStore TreeView Drag and Drop"

    ''' <summary>
    ''' KeyState 5 is the left button with Shift held, which requests a Copy; any other state
    ''' proposes a Move.
    ''' </summary>
    Private Sub TreeViewAdv_MultiStore_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_MultiStore.DragEnter
        If e.KeyState = 5 Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub


    Private Sub TreeViewAdv_MultiStore_QueryContinueDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv_MultiStore.QueryContinueDrag
        If e.EscapePressed Then e.Action = DragAction.Cancel
    End Sub


    ''' <summary>
    ''' Runs on every pointer move during a drag: it records the dragged node, asks
    ''' MultiStoreTreeCanDrop whether the node under the pointer may take it, and sets the effect to
    ''' Copy (Shift held), Move or None.
    ''' </summary>
    Private Sub treeViewAdv_MultiStore_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_MultiStore.DragOver
        Dim tree As TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim canDrop As Boolean = True
        Dim targetNode As TreeNodeAdv = Nothing
        Dim sr As TreeNodeAdv
        Dim pt As Drawing.Point
        pt = CType(sender, TreeViewAdv).PointToClient(New System.Drawing.Point(e.X, e.Y))
        currentSourceNode = Nothing
        If e.Data.GetDataPresent(GetType(TreeNodeAdv)) Then
            targetNode = tree.GetNodeAtPoint(pt)
            sr = CType(e.Data.GetData(GetType(TreeNodeAdv)), TreeNodeAdv)
            currentSourceNode = sr
            canDrop = MultiStoreTreeCanDrop(sr, targetNode, CType(e.KeyState, Long))
        Else
            canDrop = False
        End If

        If canDrop Then
            e.Effect = DragDropEffects.Move
            If e.KeyState = 5 Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            e.Effect = DragDropEffects.None
        End If

        ' Called even when targetNode is Nothing, so the tracker always mirrors the current
        ' pointer position; DragDrop later reads the target back from it.
        treeViewMultiStoreDragHighlightTracker.SetHighlightNode(targetNode, pt)

    End Sub ' treeView_DragOver

    ''' <summary>
    ''' Target and position come from the tracker rather than from the drop point, and the highlight
    ''' is cleared before the data edits.
    ''' </summary>
    Private Sub treeViewAdv_MultiStore_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_MultiStore.DragDrop
        Dim targetNode As TreeNodeAdv
        Dim targetNodeType, draggedNodeType As CalreRix.SDS_Globals.NodeType
        Dim targetNodeID, draggedNodeID As Long
        Dim myDropPosition As TreeViewDropPositions
        Dim draggedNode As TreeNodeAdv
        Dim myTreeview As TreeViewAdv
        Dim myFlexvolrow As FilerDataSet.FlexVolRow
        Dim mvFilerRow, aBufferRow As FilerDataSet.MultiStoreRow
        Dim myIPSpaceRow As FilerDataSet.IPSpaceRow

        myTreeview = TryCast(sender, TreeViewAdv)
        draggedNode = DirectCast(e.Data.GetData((GetType(TreeNodeAdv))), TreeNodeAdv)
        targetNode = Me.treeViewMultiStoreDragHighlightTracker.HighlightNode
        myDropPosition = CType(Me.treeViewMultiStoreDragHighlightTracker.DropPosition, TreeViewDropPositions)

        treeViewMultiStoreDragHighlightTracker.ClearHighlightNode()
        currentSourceNode = Nothing

        If Not IsNothing(targetNode) Then
            ' The tree node is moved whatever keys are held (KeyState 4, Shift alone, included),
            ' as the data rows below are reassigned in every case.
            Select Case myDropPosition
                ' All three positions make the dragged node a child of the target; Above and
                ' Below do not insert it as a sibling.
                Case TreeViewDropPositions.AboveNode
                    draggedNode.Move(targetNode.Nodes)
                Case TreeViewDropPositions.BelowNode
                    draggedNode.Move(targetNode.Nodes)
                Case TreeViewDropPositions.OnNode
                    draggedNode.Move(targetNode.Nodes)
                    targetNode.Expand()

            End Select
        End If

        myTreeview.SelectedNode = draggedNode

        draggedNodeType = GetNodeType(TryCast(draggedNode, TreeNodeAdv))
        targetNodeType = GetNodeType(TryCast(targetNode, TreeNodeAdv))
        draggedNodeID = GetNodeID(TryCast(draggedNode, TreeNodeAdv))
        targetNodeID = GetNodeID(TryCast(targetNode, TreeNodeAdv))

        Select Case draggedNodeType
            ' A dropped FlexVol takes the target node's ID as its vFilerID, whatever the target's
            ' type, so the earlier drop check is what keeps this valid.
            Case SDS_Globals.NodeType.FlexVol
                myFlexvolrow = FilerDS.FlexVol.FindByFlexVolID(CType((draggedNodeID), Int32))
                myFlexvolrow.vFilerID = CType(GetNodeID(TryCast(targetNode, TreeNodeAdv)), Int32)

                ' AcceptChanges commits the new vFilerID at once, so the DataSet no longer reports
                ' this row as modified.
                myFlexvolrow.AcceptChanges()
                ' Each child MultiStore row of the FlexVol's new vFiler row is passed, with the
                ' FlexVol, to helper.ConfigDRVfilerSnapMirror.
                For Each aBufferRow In myFlexvolrow.MultiStoreRow.GetMultiStoreRows()
                    Call helper.ConfigDRVfilerSnapMirror(myFlexvolrow, aBufferRow)
                Next aBufferRow
            Case SDS_Globals.NodeType.MultiStore
                ' A vFiler is reassigned only when dropped on an IP space; it then also takes that
                ' IP space's FilerID, so it follows the IP space's controller.
                If targetNodeType = (SDS_Globals.NodeType.IPSpace) Then
                    mvFilerRow = FilerDS.MultiStore.FindByvFilerID(CType((draggedNodeID), Int32))
                    myIPSpaceRow = FilerDS.IPSpace.FindByIPSpaceID(CType(targetNodeID, Int32))
                    mvFilerRow.IPSpaceID = targetNodeID
                    mvFilerRow.FilerID = myIPSpaceRow.FilerID
                    mvFilerRow.AcceptChanges()
                End If
        End Select
        RaiseEvent Updated(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Only MultiStore and FlexVol nodes can be dragged; IP spaces, clusters, storage systems and
    ''' every other type stay fixed.
    ''' </summary>
    Private Function MultiStoreIsMovable(ByVal node As TreeNodeAdv) As Boolean
        Select Case (CType(node.Tag, TreeUtils.NodeInfo)).Type
            Case SDS_Globals.NodeType.IPSpace
                Return False
            Case SDS_Globals.NodeType.Cluster
                Return False
            Case SDS_Globals.NodeType.StorageSystem
                Return False
            Case SDS_Globals.NodeType.MultiStore
                Return True
            Case SDS_Globals.NodeType.FlexVol
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub TreeViewAdv_MultiStore_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv_MultiStore.ItemDrag
        Dim tree As TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim sources As TreeNodeAdv() = TryCast(e.Item, TreeNodeAdv())
        ' Only the first node of the dragged selection takes part in the drag.
        Dim nodeToMove As TreeNodeAdv = sources(0)

        If MultiStoreIsMovable(nodeToMove) Then
            Dim result As DragDropEffects = tree.DoDragDrop(nodeToMove, DragDropEffects.Move Or DragDropEffects.Copy)
            Console.WriteLine("MultiStoreResult: " & result)
        End If

    End Sub

    ''' <summary>
    ''' A half-height top edge zone is used when the drop is refused and a quarter-height one when
    ''' it is allowed; for a 16-pixel node that is 8 versus 4 pixels. Whether the node is
    ''' highlighted then depends on the CanDrop check for the tree the drag started in.
    ''' </summary>
    Private Sub TreeDragDrop_Multistore_QueryAllowedPositionsForNode(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.QueryAllowedPositionsEventArgs)
        Console.WriteLine("hi, queryallowedpositionsfornode")

        If IsDroppable(currentSourceNode, e.HighlightNode, 0) = False Then
            Me.treeViewMultiStoreDragHighlightTracker.EdgeSensitivityOnTop = (e.HighlightNode.Bounds.Height / 2)
            e.ShowSelectionHighlight = False
        Else
            Me.treeViewMultiStoreDragHighlightTracker.EdgeSensitivityOnTop = (e.HighlightNode.Bounds.Height / 4)
            If currentSourceNode.TreeView Is Me.TreeViewAdv_Storage Then
                e.ShowSelectionHighlight = Me.StorageTreeCanDrop(currentSourceNode, e.HighlightNode, 0)
            ElseIf currentSourceNode.TreeView Is Me.TreeViewAdv_Network Then
                e.ShowSelectionHighlight = Me.NetworkTreeCanDrop(currentSourceNode, e.HighlightNode)
            ElseIf currentSourceNode.TreeView Is Me.TreeViewAdv_MultiStore Then
                e.ShowSelectionHighlight = Me.MultiStoreTreeCanDrop(currentSourceNode, e.HighlightNode, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refuses drags from other trees, drops on empty space, drops on the node's current parent and
    ''' drops on itself; anything else is decided by IsDroppable. If an exception is caught, it is
    ''' passed to HandleEx and the function returns False, its default value.
    ''' </summary>
    Private Function MultiStoreTreeCanDrop(ByVal sourceNode As TreeNodeAdv, ByVal destinationNode As TreeNodeAdv, Optional ByVal KeyState As Long = 0) As Boolean

        Try
            If (sourceNode.TreeView IsNot Me.TreeViewAdv_MultiStore) OrElse _
                destinationNode Is Nothing OrElse _
                destinationNode Is sourceNode.Parent OrElse _
                destinationNode Is sourceNode Then

                Return False
            Else
                Return IsDroppable(sourceNode, destinationNode, 0)
            End If

        Catch ex As Exception
            CalreRix.ASPEN_Util.HandleEx(ex)
        End Try

    End Function

    ''' <summary>
    ''' A node with children cannot be deleted, and only MultiStore nodes are handled; the row is
    ''' deleted and committed before the tree node is removed.
    ''' </summary>
    Public Sub MultiStoreDeleteNodeHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim node As TreeNodeAdv = contextMenuNode
        Dim node_info As String = GetNodeString(node) & ": " & node.Text
        If node.HasChildren Then
            MsgBox("You must delete or move all sub-containers in " & node_info, MsgBoxStyle.Critical, Title:="Cannot delete " & node_info)
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete " & node_info & "?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Delete " & GetNodeString(node)) = MsgBoxResult.Yes Then
            Dim drow As FilerDataSet.MultiStoreRow
            Dim nt As SDS_Globals.NodeType = GetNodeType(node)
            Select Case nt
                Case SDS_Globals.NodeType.MultiStore
                    drow = FilerDS.MultiStore.FindByvFilerID(GetNodeID(node))
                    drow.Delete()
                    FilerDS.MultiStore.AcceptChanges()
                    node.Remove()
            End Select
        End If

        ' Raised whether or not the user confirmed, and also for node types the Select does not
        ' handle.
        RaiseEvent Updated(sender, e)
    End Sub

#End Region

#Region "Network TreeView Drag and Drop"

    ''' <summary>
    ''' Gives the network tracker the same highlighter color as the MultiStore tracker.
    ''' </summary>
    Private Sub treeView_Network_DragHighlightTracker_QueryDragInsertInfo(ByVal sender As System.Object, ByVal args As Syncfusion.Windows.Forms.Tools.QueryDragInsertInfoEventArgs)
        args.DragInsertColor = highlighter
    End Sub

#End Region

#Region " Network "

    ''' <summary>
    ''' Builds the network tree's tooltip from FilerDS rows keyed by the hovered node's ID.
    ''' </summary>
    Private Sub TreeViewAdv_Network_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Network.MouseMove
        Dim StrBuf As String
        Dim selIndex As Integer
        Dim selNode, passedNode As TreeNodeAdv
        Dim nInfo As TreeUtils.NodeInfo
        Dim networkRow As CalreRix.FilerDataSet.VIFRow


        passedNode = TreeViewAdv_Network.GetNodeAtPoint(e.X, e.Y)
        If passedNode Is Nothing Then Exit Sub

        nInfo = CType(passedNode.Tag, TreeUtils.NodeInfo)

        selNode = passedNode

        If Not (selNode Is Nothing) Then

            selIndex = selNode.Index

            If Not (selNode Is oldSelectedNode) Then
                oldSelectedNode = selNode
                ' The tooltip is switched off before its text is replaced and on again afterwards,
                ' so the new text shows for the newly hovered node.
                If Not (ToolTip1 Is Nothing) And ToolTip1.Active Then
                    ToolTip1.Active = False
                End If
                StrBuf = ""
                ' NetworkInterface and IPConfig nodes both look up a NetworkInterface row by node
                ' ID, so an IPConfig node's ID must be an interface ID.
                If GetNodeType(selNode) = CalreRix.SDS_Globals.NodeType.NetworkInterface Or GetNodeType(selNode) = CalreRix.SDS_Globals.NodeType.IPConfig Then
                    StrBuf = "Interface: " & FilerDS.NetworkInterface.FindByIfaceID(GetNodeID(selNode)).Name & ControlChars.Lf & _
                    "IP Address: " & FilerDS.NetworkInterface.FindByIfaceID(GetNodeID(selNode)).IPAddress & ControlChars.Lf & _
                    "Netmask:    " & FilerDS.NetworkInterface.FindByIfaceID(GetNodeID(selNode)).Netmask
                ElseIf GetNodeType(selNode) = CalreRix.SDS_Globals.NodeType.vif Then
                    networkRow = FilerDS.VIF.FindByVIF_ID(GetNodeID(selNode))
                    StrBuf = "Interface: " & networkRow.Name & ControlChars.Lf
                    ' Only a VIF whose ParentVIFID is below zero shows an IP address and netmask;
                    ' the mode line is added for every VIF.
                    If networkRow.ParentVIFID < 0 Then
                        StrBuf = StrBuf & "IP Address: " & networkRow.IPAddress & ControlChars.Lf & _
                                            "Netmask:    " & networkRow.Netmask & ControlChars.Lf
                    End If
                    StrBuf = StrBuf & "Mode:       " & networkRow.VIFType
                End If
                ' Node types other than interfaces, IP configs and VIFs end up with an empty
                ' tooltip text.
                ToolTip1.SetToolTip(TreeViewAdv_Network, StrBuf)
                ToolTip1.Active = True
            End If
        End If
    End Sub

#End Region

End Class
