Imports CalreRix
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    Private netTreeLastMenu As System.Windows.Forms.ContextMenu


#Region "Network Tree Events"
#Region "Right Click Handlers"
    ''' <summary>
    ''' Wired to DoubleClick despite its name; it maps the selected node's NodeInfo type to one of
    ''' the Show events and ignores every other node type.
    ''' </summary>
    Private Sub TreeViewAdv_Network_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv_Network.DoubleClick
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        If currentNode Is Nothing Then Exit Sub

        Dim nt As CalreRix.SDS_Globals.NodeType = CType(currentNode.Tag, TreeUtils.NodeInfo).Type
        Dim id As Long = CType(currentNode.Tag, TreeUtils.NodeInfo).NodeID

        Select Case nt
            Case CalreRix.SDS_Globals.NodeType.Cluster
                ' Clusters and controllers share ShowControllerEventArgs, and IsController is the
                ' only thing that tells them apart.
                Dim ea As New CalreRix.ShowControllerEventArgs(id)
                ea.IsController = False
                RaiseEvent ShowCluster(Me, ea)
            Case CalreRix.SDS_Globals.NodeType.Controller
                Dim ea As New CalreRix.ShowControllerEventArgs(id)
                ea.IsController = True
                RaiseEvent ShowController(Me, ea)
            Case CalreRix.SDS_Globals.NodeType.NetworkEthernetPort
                Dim ea As New CalreRix.ShowInterfaceEventArgs(id, nt)
                RaiseEvent ShowInterface(Me, ea)
            Case CalreRix.SDS_Globals.NodeType.NetworkVlanPort
                Dim ea As New CalreRix.ShowInterfaceEventArgs(id, nt)
                RaiseEvent ShowInterface(Me, ea)
            Case CalreRix.SDS_Globals.NodeType.NetworkVIFPort
                Dim ea As New CalreRix.ShowInterfaceEventArgs(id, nt)
                RaiseEvent ShowInterface(Me, ea)
            Case CalreRix.SDS_Globals.NodeType.NetworkVIFVlanPort
                Dim ea As New CalreRix.ShowInterfaceEventArgs(id, nt)
                RaiseEvent ShowInterface(Me, ea)
        End Select
    End Sub


    ''' <summary>
    ''' Builds a new context menu on each right-click, but only once the StorageSystem table has a
    ''' row; other buttons and an empty data set show nothing. A right-clicked node is made the
    ''' selected one, so the menu handlers, which act on the selected node, act on it.
    ''' </summary>
    Private Sub TreeViewAdv_Network_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Network.MouseUp
        Dim menu_NetTree As System.Windows.Forms.ContextMenu
        If e.Button = Windows.Forms.MouseButtons.Right And FilerDS.StorageSystem.Rows.Count > 0 Then
            If Not netTreeLastMenu Is Nothing Then netTreeLastMenu.Dispose()
            menu_NetTree = New ContextMenu()
            netTreeLastMenu = menu_NetTree
            Dim p As System.Drawing.Point = New System.Drawing.Point(e.X, e.Y)
            Dim tn As TreeNodeAdv = Me.TreeViewAdv_Network.GetNodeAtPoint(p)
            Dim ni As TreeUtils.NodeInfo
            ' A click on empty space gets a VoidNode placeholder with ID 0, so the Select below
            ' finds no type-specific items and only Expand All and Collapse All are offered.
            If tn Is Nothing Then
                ni = New TreeUtils.NodeInfo(SDS_Globals.NodeType.VoidNode, 0)
            Else
                ni = CType(tn.Tag, TreeUtils.NodeInfo)
                If Not tn.Equals(TreeViewAdv_Network.SelectedNode) Then
                    TreeViewAdv_Network.SelectedNode = tn
                End If
            End If
            ' The click point is relative to the tree, but the menu is shown relative to this
            ' control, so it goes to screen coordinates and back to this control's client
            ' coordinates.
            Dim vscp As System.Drawing.Point = CType(TreeViewAdv_Network, Control).PointToScreen(p)
            Dim cp As System.Drawing.Point = Me.PointToClient(vscp)
            menu_NetTree.MenuItems.Clear()

            'Right Mouse Click on a node
            'Node Type: Galdalor -IF- Ethernet
            Select Case ni.Type
                Case SDS_Globals.NodeType.NetworkEthernetPort
                    ' A tagged interface can be added to an Ethernet port only while the port sits
                    ' directly under an IP space, not while it is a member inside a VIF.
                    If (Not tn Is Nothing) And (GetNodeType(tn.Parent) = SDS_Globals.NodeType.IPSpace) Then
                        menu_NetTree.MenuItems.Add("Add VLAN Tagged Interface", AddressOf Me.MenuHandler_Add_VLAN)
                    End If
                    'Node Type: GaldaLor -IF- Cluster
                Case SDS_Globals.NodeType.IPSpace
                ' Only controllers can receive new VIFs and IP spaces; the IPSpace case above is
                ' empty, so it adds nothing here.
                Case SDS_Globals.NodeType.Controller
                    menu_NetTree.MenuItems.Add("Add VIF", AddressOf Me.MenuHandler_Add_VIF)
                    menu_NetTree.MenuItems.Add("Add IP Space", AddressOf Me.add_ipspace_via_network_menu_handler)
                    'Node Type: GaldaLor - IF - VIF
                Case SDS_Globals.NodeType.NetworkVlanPort
                Case SDS_Globals.NodeType.NetworkVIFVlanPort
                Case SDS_Globals.NodeType.NetworkVIFPort
                    ' Looks up the VIF row by node ID and takes the first match; ParentVIFID -1
                    ' marks a top-level VIF, and only those may carry a tagged interface.
                    Dim vr As CalreRix.FilerDataSet.VIFRow = FilerDS.VIF.Select("VIF_Id = " & ni.NodeID)(0)
                    If vr.ParentVIFID = -1 Then
                        menu_NetTree.MenuItems.Add("Add VLAN Tagged Interface", AddressOf Me.MenuHandler_Add_VLAN)
                    End If
                Case Else
            End Select

            'Right Mouse Click on a node
            If Not tn Is Nothing Then
                Dim nodeTypeText As String = GetNodeType(tn)

                ' Rename is offered for VIFs and for IP spaces other than the one labelled
                ' default-ipspace.
                If (nodeTypeText = SDS_Globals.NodeType.IPSpace And tn.Text <> "default-ipspace") Or nodeTypeText = SDS_Globals.NodeType.NetworkVIFPort Then

                    menu_NetTree.MenuItems.Add("Rename", AddressOf RenameNetworkHandler)
                End If

                ' Delete is offered for every node except clusters, controllers, physical Ethernet
                ' ports and the default-ipspace node.
                Select Case nodeTypeText
                    Case SDS_Globals.NodeType.Cluster, SDS_Globals.NodeType.Controller, SDS_Globals.NodeType.NetworkEthernetPort
                    Case Else
                        If tn.Text <> "default-ipspace" Then
                            Dim deleteItem As System.Windows.Forms.MenuItem = menu_NetTree.MenuItems.Add("Delete", AddressOf DeleteNetworkHandler)
                            deleteItem.Tag = tn
                        End If
                End Select
            End If
            'Menu will always contain Expand All and Collapse All
            menu_NetTree.MenuItems.Add("Expand All", AddressOf NetworkExpandAllBelow)
            menu_NetTree.MenuItems.Add("Collapse All", AddressOf NetworkCollapseAllBelow)
            menu_NetTree.Show(Me, cp)
        End If
    End Sub

    ''' <summary>
    ''' Adds an IP space under the selected controller; the controller's node ID becomes the new
    ''' row's FilerID, and any other selection is refused before the dialog opens.
    ''' </summary>
    Public Sub add_ipspace_via_network_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim input As New dialogIPSpace
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        Dim ParentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = currentNode.Parent
        Dim new_parent_id As Long = 0
        If GetNodeType(currentNode) = SDS_Globals.NodeType.Controller Then
            new_parent_id = GetNodeID(currentNode)
        Else
            MsgBox("uh-oh... ipspace parent is not a controller. Add IPSpace is not allowed")
            Exit Sub
        End If
        Dim dr As DialogResult = input.ShowDialog()
        ' Cancelling the dialog leaves FilerDS untouched; on OK the name is taken as typed, and
        ' this method itself adds no tree node.
        If dr <> DialogResult.OK Then Exit Sub

        Dim newIPSpace As CalreRix.FilerDataSet.IPSpaceRow
        newIPSpace = FilerDS.IPSpace.NewIPSpaceRow
        newIPSpace.FilerID = new_parent_id
        newIPSpace.Name = input.TextBox_IPSpace.Text
        FilerDS.IPSpace.AddIPSpaceRow(newIPSpace)

    End Sub

    ''' <summary>
    ''' Expands the whole subtree of the selected node: the right-clicked node, or the node selected
    ''' beforehand when the right-click was on empty space.
    ''' </summary>
    Public Sub NetworkExpandAllBelow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim current_node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        If Not current_node Is Nothing Then
            current_node.ExpandAll()
        End If
    End Sub

    Public Sub NetworkCollapseAllBelow(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim current_node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        If Not current_node Is Nothing Then
            current_node.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Turns on label editing just for this node; NodeEditorValidating turns it off again, so only
    ''' this menu item can start an edit.
    ''' </summary>
    Public Sub RenameNetworkHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        Console.WriteLine("Pre: " + currentNode.Text)
        TreeViewAdv_Network.LabelEdit = True
        TreeViewAdv_Network.BeginEdit(currentNode)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the data row that matches the node type and removes the
    ''' node; each branch below has its own guard.
    ''' </summary>
    Public Sub DeleteNetworkHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        If TypeOf sender Is System.Windows.Forms.MenuItem AndAlso TypeOf CType(sender, System.Windows.Forms.MenuItem).Tag Is TreeNodeAdv Then
            currentNode = CType(CType(sender, System.Windows.Forms.MenuItem).Tag, TreeNodeAdv)
        End If
        Dim typeString As String = GetNodeString(currentNode)
        Dim deleteString As String = typeString & " " & currentNode.Text
        Dim nodeID As Object = GetNodeID(currentNode)
        If MsgBox("Are you sure you want to delete " + deleteString + "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete " & GetNodeString(currentNode)) = MsgBoxResult.Yes Then
            Dim vifRow As FilerDataSet.VIFRow
            Dim niRow As FilerDataSet.NetworkInterfaceRow
            Select Case GetNodeType(currentNode)
                Case SDS_Globals.NodeType.NetworkVIFPort
                    vifRow = FilerDS.VIF.FindByVIF_ID(nodeID)
                    ' Refuses while any VIF names this one as ParentVIFID, so nested VIFs must be
                    ' moved or deleted first.
                    If FilerDS.VIF.Select("ParentVIFID=" & nodeID).Length > 0 Then
                        MessageBox.Show("VIF can not be deleted when there are sub VIF assigned to it!", "Delete VIF", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    vifRow.Delete()
                    ' AcceptChanges on the table removes the deleted row outright instead of
                    ' keeping it in the Deleted state.
                    FilerDS.VIF.AcceptChanges()
                    currentNode.Remove()
                Case SDS_Globals.NodeType.NetworkVlanPort, SDS_Globals.NodeType.NetworkVIFVlanPort
                    niRow = FilerDS.NetworkInterface.FindByIfaceID(nodeID)
                    ' Unlike the VIF branch, no AcceptChanges follows, so the interface row stays
                    ' in the Deleted state in the table.
                    niRow.Delete()
                    currentNode.Remove()
                Case SDS_Globals.NodeType.IPSpace
                    Dim ipspacerow As FilerDataSet.IPSpaceRow = FilerDS.IPSpace.FindByIPSpaceID(nodeID)
                    If Not ipspacerow Is Nothing Then
                        ' Uses the data set relations to refuse deleting an IP space that still
                        ' owns interfaces or VIFs.
                        If ipspacerow.GetNetworkInterfaceRows.Length > 0 Or _
                            ipspacerow.GetVIFRows.Length > 0 Then

                            MessageBox.Show("IPSpace can not be deleted when there are interfaces or VIF assigned to it!", "Delete IPSpace", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            Exit Sub
                        Else
                            ipspacerow.Delete()
                            FilerDS.IPSpace.AcceptChanges()
                        End If
                    End If
                    ' Reached whenever the guard did not exit, so the node is removed even when no
                    ' IPSpace row matched the ID.
                    currentNode.Remove()
            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Decides whether the hovered node gets a selection highlight during a drag, using the source
    ''' node recorded by the DragOver handler.
    ''' </summary>
    Private Sub TreeDragDrop_Network_QueryAllowedPositionsForNode(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.QueryAllowedPositionsEventArgs)

        Console.WriteLine("hi, queryallowedpositionsfornode")

        If Not IsDroppable(currentSourceNode, e.HighlightNode, 0) Then
            ' When the target cannot accept the source, the top half of the node is treated as
            ' edge area and the node itself is not highlighted.
            treeViewNetworkDragHighlightTracker.EdgeSensitivityOnTop = e.HighlightNode.Bounds.Height / 2
            e.ShowSelectionHighlight = False
        Else
            ' For an allowed target only the top quarter counts as the edge, so most of the node
            ' acts as an on-node drop; the check then depends on which tree the drag started in.
            treeViewNetworkDragHighlightTracker.EdgeSensitivityOnTop = e.HighlightNode.Bounds.Height / 4
            If currentSourceNode.TreeView Is TreeViewAdv_Storage Then
                e.ShowSelectionHighlight = StorageTreeCanDrop(currentSourceNode, e.HighlightNode, 0)
            ElseIf currentSourceNode.TreeView Is TreeViewAdv_Network Then
                e.ShowSelectionHighlight = NetworkTreeCanDrop(currentSourceNode, e.HighlightNode)
            End If
        End If

    End Sub

    Private Sub TreeViewAdv_Network_BeforeEdit(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvBeforeEditEventArgs) Handles TreeViewAdv_Network.BeforeEdit
        beforeVal = e.Node.Text
        Dim lev As Long = e.Node.Level
        Dim ni As TreeUtils.NodeInfo = e.Node.Tag
        ' Ending the edit at once keeps cluster and VIF VLAN labels from being changed in place.
        If ni.Type = SDS_Globals.NodeType.Cluster Or ni.Type = SDS_Globals.NodeType.NetworkVIFVlanPort Then
            TreeViewAdv_Network.EndEdit()
        End If
    End Sub

    Private Sub TreeViewAdv_Network_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv_Network.ItemDrag
        Dim TW As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        ' ItemDrag delivers an array of nodes, and only its first node is dragged.
        Dim sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TryCast(e.Item, Syncfusion.Windows.Forms.Tools.TreeNodeAdv())(0)
        If NetworkIsMovable(sourceNode) Then
            ' DoDragDrop blocks until the drop finishes or is cancelled; Copy and Move are both
            ' allowed, and DragOver picks between them.
            Dim NetworkResult As DragDropEffects = TW.DoDragDrop(sourceNode, DragDropEffects.Copy Or DragDropEffects.Move)
            Console.WriteLine("NetworkResult: " + CStr(NetworkResult))
        End If
    End Sub

    Private Sub TreeViewAdv_Network_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv_Network.QueryContinueDrag
        If e.EscapePressed Then
            e.Action = DragAction.Cancel
        End If
    End Sub

    ''' <summary>
    ''' Only Ethernet, VLAN and VIF ports can be dragged; clusters, controllers, VIF VLAN ports and
    ''' all other types stay fixed.
    ''' </summary>
    Private Function NetworkIsMovable(ByVal node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Boolean
        Dim ni As TreeUtils.NodeInfo = node.Tag
        Dim nt As SDS_Globals.NodeType = ni.Type
        Select Case nt
            Case SDS_Globals.NodeType.NetworkVIFVlanPort
                Return False
            Case SDS_Globals.NodeType.Cluster
                Return False
            Case SDS_Globals.NodeType.Controller
                Return False
            Case SDS_Globals.NodeType.NetworkEthernetPort, SDS_Globals.NodeType.NetworkVIFPort, SDS_Globals.NodeType.NetworkVlanPort
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub treeViewAdv_Network_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_Network.DragOver

        Dim canDrop As Boolean = True
        Dim highlightNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing

        Dim NetBrowser As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        ' DragEventArgs coordinates are in screen space, so they are turned into tree client
        ' coordinates before the hit test.
        Dim pt As System.Drawing.Point = NetBrowser.PointToClient(New System.Drawing.Point(e.X, e.Y))
        currentSourceNode = Nothing
        ' Only a dragged TreeNodeAdv can be dropped; any other data gets the None effect.
        If (e.Data.GetDataPresent(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv))) Then
            highlightNode = NetBrowser.GetNodeAtPoint(pt)
            Dim sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = e.Data.GetData(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv))
            currentSourceNode = sourceNode
            canDrop = NetworkTreeCanDrop(sourceNode, highlightNode)
        Else
            canDrop = False
        End If

        If canDrop Then
            Console.WriteLine("Keystate: " + CStr(e.KeyState))
            ' KeyState 4 is the Shift flag, and the test is equality on the whole state, so any
            ' other bit set with it gives Move.
            If e.KeyState = KeyPressed.ShiftKey Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            e.Effect = DragDropEffects.None
        End If
        ' The tracker is updated even when the drop is refused, possibly with Nothing, so its
        ' highlight always follows the pointer.
        treeViewNetworkDragHighlightTracker.SetHighlightNode(highlightNode, pt)

    End Sub

    ''' <summary>
    ''' Rejects sources from another tree, no target, the source's current parent (a no-op move) and
    ''' the source itself, then leaves the final rule to IsDroppable.
    ''' </summary>
    Private Function NetworkTreeCanDrop(ByVal sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, ByVal destinationNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Boolean
        Try
            Dim isOutsideTreeView As Boolean = sourceNode.TreeView IsNot TreeViewAdv_Network
            Dim nullDestination As Boolean = destinationNode Is Nothing
            Dim selfDestination As Boolean = destinationNode Is sourceNode.Parent
            Dim itemDestination As Boolean = destinationNode Is sourceNode

            If sourceNode.TreeView Is TreeViewAdv_Network Then
                If destinationNode Is Nothing Then Return False
                If destinationNode Is sourceNode.Parent Then Return False
                If destinationNode Is sourceNode Then Return False
            Else
                Return False
            End If

            Return IsDroppable(sourceNode, destinationNode, 0)
        Catch ex As Exception
            ASPEN_Util.HandleEx(ex)
        End Try
    End Function

    Private Sub treeViewAdv_Network_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_Network.DragDrop
        Dim NetTree As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        ' The target and the drop position come from the highlight tracker, not from the drop
        ' point, and the tracker is cleared right after they are read.
        Dim sourceNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = CType(e.Data.GetData(GetType(Syncfusion.Windows.Forms.Tools.TreeNodeAdv)), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)

        Dim destinationNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeViewNetworkDragHighlightTracker.HighlightNode
        Dim dropPosition As Syncfusion.Windows.Forms.Tools.TreeViewDropPositions = treeViewNetworkDragHighlightTracker.DropPosition
        treeViewNetworkDragHighlightTracker.ClearHighlightNode()
        currentSourceNode = Nothing

        NetTree.SelectedNode = sourceNode
        ' Types and IDs are read before any node is moved, so the data updates below see the drop
        ' target's type and ID.
        Dim sourceType As SDS_Globals.NodeType = GetNodeType(sourceNode)
        Dim destType As SDS_Globals.NodeType = GetNodeType(destinationNode)

        Dim sourceID As Long = GetNodeID(sourceNode)
        Dim destID As Long = GetNodeID(destinationNode)
        If sourceType = SDS_Globals.NodeType.NetworkEthernetPort And destType = SDS_Globals.NodeType.NetworkVIFPort Then
            Dim niRow As CalreRix.FilerDataSet.NetworkInterfaceRow
            niRow = FilerDS.NetworkInterface.FindByIfaceID(sourceID)
            Dim bIP As Integer = If(niRow.IsIPAddressNull OrElse niRow.IPAddress = "", 0, 1)
            Dim bNM As Integer = If(niRow.IsNetmaskNull OrElse niRow.Netmask = "", 0, 1)
            Dim cIP_NM As Integer = bIP Or bNM
            Dim partner As Integer = If(niRow.IsPartnerAddressNull OrElse niRow.PartnerAddress = "", 0, 1)
            Dim sum As Integer = cIP_NM Or partner
            ' When all three fields are empty, sum is 0 and the port joins the VIF without a
            ' prompt; answering No leaves both the tree and the data unchanged.
            If sum Then
                Dim res = MsgBox("The IPAddress associated with this Ethernet port will be removed when it becomes of a member a VIF. Do you want to continue?", MsgBoxStyle.YesNo, "Network Ethernet Port Drag and Drop")
                If res = MsgBoxResult.No Then Exit Sub
            End If
        End If

        If Not destinationNode Is Nothing Then
            ' All three drop positions put the source among the target's children and sort that
            ' level ascending; only OnNode also expands the target and re-sorts the target's own
            ' siblings.
            Select Case dropPosition
                Case Syncfusion.Windows.Forms.Tools.TreeViewDropPositions.AboveNode
                    sourceNode.Move(destinationNode.Nodes)
                    sourceNode.Parent.SortOrder = SortOrder.Ascending
                    sourceNode.Parent.Sort()
                Case Syncfusion.Windows.Forms.Tools.TreeViewDropPositions.BelowNode
                    sourceNode.Move(destinationNode.Nodes)
                    sourceNode.Parent.SortOrder = SortOrder.Ascending
                    sourceNode.Parent.Sort()
                Case Syncfusion.Windows.Forms.Tools.TreeViewDropPositions.OnNode
                    sourceNode.Move(destinationNode.Nodes)
                    sourceNode.Parent.SortOrder = SortOrder.Ascending
                    sourceNode.Parent.Sort()
                    destinationNode.Expand()
                    destinationNode.Parent.SortOrder = SortOrder.Ascending
                    destinationNode.Parent.Sort()
            End Select
        End If

        ' After the tree move, the matching data row is updated so FilerDS matches the new
        ' position; sources or targets not listed leave the data unchanged.
        Select Case sourceType
            Case SDS_Globals.NodeType.NetworkEthernetPort, SDS_Globals.NodeType.NetworkVlanPort
                Dim niRow As FilerDataSet.NetworkInterfaceRow = FilerDS.NetworkInterface.FindByIfaceID(sourceID)
                Select Case destType
                    Case SDS_Globals.NodeType.NetworkVIFPort
                        ' Joining a VIF clears the port's IP, netmask and partner address and
                        ' takes the VIF's IP space.
                        niRow.vifID = destID
                        niRow.IPAddress = ""
                        niRow.Netmask = ""
                        niRow.PartnerAddress = ""
                        niRow.IPSpaceID = FilerDS.VIF.FindByVIF_ID(destID).IPSpaceID
                    Case SDS_Globals.NodeType.Controller
                        ' Dropping on a controller takes an Ethernet port out of any VIF and puts
                        ' the interface in the filer's default IP space, found through helper.
                        If sourceType = SDS_Globals.NodeType.NetworkEthernetPort Then
                            niRow.vifID = -1
                        End If
                        niRow.IPSpaceID = helper.GetDefaultIPSpaceID(niRow.FilerID)
                    Case SDS_Globals.NodeType.IPSpace
                        niRow.IPSpaceID = destID
                        If sourceType = SDS_Globals.NodeType.NetworkEthernetPort Then
                            niRow.vifID = -1
                        End If
                End Select
                ' AcceptChanges marks the row unchanged, so these edits are not left as pending
                ' changes; only interface moves raise Updated.
                niRow.AcceptChanges()
                RaiseEvent Updated(Me, Nothing)
            Case SDS_Globals.NodeType.NetworkVIFPort
                Dim vifRow As FilerDataSet.VIFRow
                vifRow = FilerDS.VIF.FindByVIF_ID(sourceID)
                Select Case destType
                    Case SDS_Globals.NodeType.NetworkVIFPort
                        ' A VIF dropped on another VIF becomes a level 2 child and inherits the
                        ' parent's IP space; level 1 always goes with ParentVIFID -1.
                        vifRow.ParentVIFID = destID
                        vifRow.IPSpaceID = FilerDS.VIF.FindByVIF_ID(destID).IPSpaceID
                        vifRow.Level = 2
                    Case SDS_Globals.NodeType.Controller
                        vifRow.ParentVIFID = -1
                        vifRow.IPSpaceID = helper.GetDefaultIPSpaceID(vifRow.FilerID)
                        vifRow.Level = 1
                        ' For a drop on a controller the node is moved again, into the tree
                        ' node of the default IP space, and that node's children are re-sorted.
                        Dim nn As TreeNodeAdv = TreeUtils.FindTreeNodeByID(vifRow.IPSpaceID, SDS_Globals.NodeType.IPSpace, TreeViewAdv_Network.Root, True)
                        sourceNode.Move(nn.Nodes)
                        nn.SortOrder = SortOrder.Ascending
                        nn.Sort()
                    Case SDS_Globals.NodeType.IPSpace
                        vifRow.IPSpaceID = destID
                        vifRow.ParentVIFID = -1
                        vifRow.Level = 1
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Handles a finished label edit: label editing is switched off again, and for a VIF the new
    ''' name is checked and then written to its row.
    ''' </summary>
    Private Sub TreeViewAdv_Network_NodeEditorValidating(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv_Network.NodeEditorValidating
        TreeViewAdv_Network.EndEdit(False)
        TreeViewAdv_Network.LabelEdit = False
        Console.WriteLine("Post: " + CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Label)
        Dim res As MsgBoxResult = Nothing
        Select Case GetNodeType(CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Node)
            Case SDS_Globals.NodeType.NetworkVIFPort
                ' The duplicate check covers VIFs on the same filer only; single quotes in the
                ' label are doubled so the DataTable filter string stays valid.
                If FilerDS.VIF.Select("Name = '" + Replace(CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Label, "'", "''") & "' AND FilerID = " & FilerDS.VIF.FindByVIF_ID(GetNodeID(CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Node)).FilerID & " AND VIF_ID <> " & GetNodeID(CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Node)).Length > 0 Then
                    CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs).Cancel = True
                    res = MsgBox("Duplicate VIF name", MsgBoxStyle.Critical Or MsgBoxStyle.RetryCancel Or MsgBoxStyle.Question, "Duplicate name")
                    If res = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                    Exit Sub
                End If
                ' Reached only when no row matched; the row takes the new name, and AcceptChanges
                ' leaves it marked unchanged.
                Dim vifRow As FilerDataSet.VIFRow = FilerDS.VIF.FindByVIF_ID(GetNodeID(CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Node))
                vifRow.Name = CType(e, Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs).Label
                vifRow.AcceptChanges()
        End Select
    End Sub

    Private Sub treeView_Storage_DragHighlightTracker_QueryDragInsertInfo(ByVal sender As Object, ByVal args As Syncfusion.Windows.Forms.Tools.QueryDragInsertInfoEventArgs)
        ' Gives the drag insert marker the colour stored in highlighter.
        args.DragInsertColor = highlighter
    End Sub

#End Region

#Region "Storage Tree Events"

    ''' <summary>
    ''' Shows a tooltip of the form "TypeString: node text" for the storage node under the pointer,
    ''' rebuilt only when the pointer moves onto a different node.
    ''' </summary>
    Private Sub TreeViewAdv_Storage_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_Storage.MouseMove
        Dim currentNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.GetNodeAtPoint(e.X, e.Y)
        If currentNode Is Nothing Then Exit Sub

        Dim ni As TreeUtils.NodeInfo = currentNode.Tag

        If Not currentNode Is Nothing AndAlso Not currentNode Is oldSelectedNode Then
            oldSelectedNode = currentNode
            ' Switching the tooltip off and back on around SetToolTip makes the new text show for
            ' the new node.
            If Not ToolTip1 Is Nothing And ToolTip1.Active Then
                ToolTip1.Active = False
            End If
            Dim tooltipstring As String = ni.TypeString & ": " & currentNode.Text
            ToolTip1.SetToolTip(TreeViewAdv_Storage, tooltipstring)
            ToolTip1.Active = True
        End If

    End Sub

#End Region

End Class
