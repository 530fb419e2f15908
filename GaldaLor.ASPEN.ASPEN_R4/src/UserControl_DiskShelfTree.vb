Imports SDSUserControls
Imports System.Windows.Forms
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.FilerDataSet
Imports System.Collections.Generic
Imports Syncfusion.Windows.Forms.Tools

Public Class UserControl_DiskShelfTree
    Inherits SDSBaseUserControl

#Region "Storage Declaration"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to whichever table SetProject
    ''' assigns; until SetProject runs these fields are Nothing and none of the row handlers fire.
    ''' </summary>
    Private WithEvents myDiskShelfTable As DiskShelfDataTable
    Private WithEvents myFilerPortTable As FilerPortDataTable
    Private WithEvents myShelfStackTable As ShelfStackDataTable
    Private WithEvents myClustertable As StorageSystemDataTable
    ''' <summary>
    ''' Draws the drop-position highlight during drag-and-drop; its two query events are routed to
    ''' QueryAllowedPositionsForNode and QueryDragInsertInfo in the constructor.
    ''' </summary>
    Private treeviewdiskshelfHighlighterTrack As TreeViewAdvDragHighlightTracker
    ''' <summary>
    ''' Every storage system's "Unassigned Shelves" node gets this same ID, and lookups pair it with
    ''' NodeType.Unassigned, always searching below one storage system node, so the shared ID never
    ''' mixes systems.
    ''' </summary>
    Const UnAssignedNodeID = 0
    ''' <summary>
    ''' Index of the node the tooltip was last set for; starting at -1 guarantees the first hovered
    ''' node always sets a tooltip, since Index is never negative.
    ''' </summary>
    Private oldNodeIndex As Integer = -1
    ''' <summary>
    ''' Node the tooltip was last set for, so nodes sharing an Index under different parents are
    ''' told apart.
    ''' </summary>
    Private oldNode As TreeNodeAdv = Nothing
    ''' <summary>
    ''' Raised by DeleteStackHandler once a stack and its shelves are removed and all three tables
    ''' have accepted their changes.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Each value is a separate bit, so values can be combined with Or, e.g. LeftMouse Or ShiftKey
    ''' = 5, and tested with And.
    ''' </summary>
    Public Enum KeyPressed
        None = 0
        LeftMouse = 1
        RightMouse = 2
        ShiftKey = 4
        CtrlKey = 8
        MiddleMouse = 16
        AltKey = 32
    End Enum

#End Region

#Region "Initialize"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The tracker is built after InitializeComponent because it needs the TreeViewAdv1
        ' instance that the designer code creates.
        treeviewdiskshelfHighlighterTrack = New TreeViewAdvDragHighlightTracker(Me.TreeViewAdv1)
        AddHandler treeviewdiskshelfHighlighterTrack.QueryAllowedPositionsForNode, AddressOf QueryAllowedPositionsForNode
        AddHandler treeviewdiskshelfHighlighterTrack.QueryDragInsertInfo, AddressOf QueryDragInsertInfo
        ' Multi-select is what lets DeleteShelfHandler, DragOver and DragDrop act on several
        ' shelves at once through SelectedNodes; selection is limited to nodes on one level of the
        ' tree.
        Me.TreeViewAdv1.SelectionMode = Syncfusion.Windows.Forms.Tools.TreeSelectionMode.MultiSelectSameLevel
    End Sub

    ''' <summary>
    ''' Hooks this control to a project. The base call comes first because the lines after it read
    ''' FilerDS and project. Assigning the WithEvents fields attaches the row handlers. The tree
    ''' itself is built later, in ProjectInitDone, once the project raises InitializationComplete.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)

        myFilerPortTable = FilerDS.FilerPort
        myDiskShelfTable = FilerDS.DiskShelf
        myShelfStackTable = FilerDS.ShelfStack
        myClustertable = FilerDS.StorageSystem
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    ''' <summary>
    ''' Empties the tree so the next project starts blank; storage system nodes come back through
    ''' myClustertable_StorageSystemRowChanged as that project's rows are added.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        Me.TreeViewAdv1.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Keeps a stack node in step with its row. It is skipped during initialization because
    ''' PopulateDiskShelfTreeViews builds all stacks in one pass. Deletes are handled by the
    ''' Deleting handler, and Commit actions come only from AcceptChanges, which changes no visible
    ''' data.
    ''' </summary>
    Private Sub myShelfStackTable_ShelfStackRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowChanged
        If project.initializing Then Exit Sub
        If (e.Action <> DataRowAction.Delete AndAlso e.Action <> DataRowAction.Commit) Then
            ' The label is computed before the Select because both the Add and Change branches use
            ' it; see createShelfStackNodeName for its format.
            Dim nodeVal As String = createShelfStackNodeName(e.Row)
            Select Case e.Action
                Case DataRowAction.Add
                    Try
                        ' Places the node under the storage system whose ID is the row's
                        ' ClusterID. Any exception is swallowed so a failed tree update never
                        ' aborts the data edit that raised the event.
                        TreeUtils.AddNodeToTree(nodeVal, e.Row.StackID, SDS_Globals.NodeType.ShelfStack, e.Row.ClusterID, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1, -1, True)
                    Catch ex As Exception
                    End Try
                Case DataRowAction.Change
                    ' A Change action only relabels the stack in place; the node is found by
                    ' StackID anywhere in the tree.
                    TreeUtils.ChangeTreeNode(e.Row.StackID, SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, nodeVal)

            End Select
        End If
    End Sub
    Private Sub myShelfStackTable_ShelfStackRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.ShelfStackRowChangeEvent) Handles myShelfStackTable.ShelfStackRowDeleting
        ' Runs while the row is still readable, so StackID can still be used to find the node;
        ' removing the stack node also removes any shelf nodes still under it.
        Dim stackNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.StackID, SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1.Root, True)
        If Not stackNode Is Nothing Then stackNode.Remove()
    End Sub
    ''' <summary>
    ''' Mirrors one shelf row into the tree. A shelf appears under its storage system node, either
    ''' inside its stack node or inside that system's "Unassigned Shelves" node. Rows without a
    ''' valid ClusterID, and changes made before the tree has any nodes, are ignored.
    ''' </summary>
    Private Sub myDiskShelfTable_DiskShelfRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.DiskShelfRowChangeEvent) Handles myDiskShelfTable.DiskShelfRowChanged
        If project.initializing Then Exit Sub
        If (e.Action <> DataRowAction.Delete AndAlso e.Action <> DataRowAction.Commit AndAlso Not e.Row.IsClusterIDNull AndAlso e.Row.ClusterID > -1 AndAlso Me.TreeViewAdv1.HasChildren) Then
            ' A shelf whose storage system has no node yet is dropped silently; it will appear
            ' when the tree is rebuilt by PopulateDiskShelfTreeViews.
            Dim clusterNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1.Nodes(0), False)
            If clusterNode Is Nothing Then Exit Sub
            Dim sNodeStackName, nodeVal As String
            '<MetroCluster>           
            If (Not e.Row.IsStackIDNull AndAlso e.Row.StackID > 0) Then
                ' The stack node is searched only below this shelf's storage system node, so a
                ' shelf is never attached to a stack of another system.
                Dim sNodeStack As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.StackID, SDS_Globals.NodeType.ShelfStack, clusterNode, True)

                ' Example label: ShelfID 2, DiskType "X", Cabinet 1, CabinetSlot 4 gives "(2) X
                ' (1,4)". A Cabinet of 0 or less gives "(2) X (No cabinet position)".
                ' PopulateDiskShelfTreeViews builds the same text, so rebuilt and live-updated
                ' nodes match.
                If e.Row.Cabinet > 0 Then
                    sNodeStackName = "(" & e.Row.Cabinet & "," & e.Row.CabinetSlot & ")"
                Else
                    sNodeStackName = "(No cabinet position)"
                End If
                nodeVal = "(" & e.Row.ShelfID & ") " & e.Row.DiskType & " " & sNodeStackName
                Select Case e.Action
                    Case DataRowAction.Add
                        Try
                            ' A stack with no child nodes was labeled as empty. The new row is
                            ' already in the table when this event fires, so recomputing the label
                            ' now shows the stack's mapping instead.
                            If sNodeStack.Nodes.Count = 0 Then
                                Dim strStackName = createShelfStackNodeName(Me.FilerDS.ShelfStack.FindByStackID(e.Row.StackID))
                                TreeUtils.ChangeTreeNode(e.Row.StackID, SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, strStackName)
                            End If
                            ' Image index 3 is the ImageList1 entry keyed "Hard Disk Drive 16 h
                            ' p.png", the icon used for every shelf node.
                            TreeUtils.AddNodeToTree(nodeVal, e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, sNodeStack, 3, SortOrder.Ascending)
                        Catch ex As Exception
                        End Try

                    Case DataRowAction.Change
                        ' No node anywhere means the shelf has just joined this stack, so it is
                        ' added. Otherwise the existing node is only relabeled: DragDrop moves the
                        ' node with TreeUtils.MoveNode before it edits the row, so the node is
                        ' already in place when this event fires.
                        If TreeUtils.FindTreeNodeByID(e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, Me.TreeViewAdv1.Root, True) Is Nothing Then
                            If sNodeStack.Nodes.Count = 0 Then
                                Dim shelfStack = FilerDS.ShelfStack.FindByStackID(e.Row.StackID)
                                If Not shelfStack Is Nothing Then
                                    Dim strStackName = createShelfStackNodeName(FilerDS.ShelfStack.FindByStackID(e.Row.StackID))
                                    TreeUtils.ChangeTreeNode(e.Row.StackID, SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, strStackName)
                                End If
                            End If
                            TreeUtils.AddNodeToTree(nodeVal, e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, sNodeStack, 3, SortOrder.Ascending)
                        Else
                            TreeUtils.ChangeTreeNode(e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, Me.TreeViewAdv1, nodeVal)
                        End If
                End Select
            Else
                ' Unassigned shelves have no shelf number or cabinet slot to show, so their label
                ' is just the disk type, as in PopulateDiskShelfTreeViews.
                nodeVal = e.Row.DiskType
                Dim UnassignedNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(UnAssignedNodeID, SDS_Globals.NodeType.Unassigned, clusterNode, True)
                ' The Unassigned node is created on demand, the first time a shelf of this storage
                ' system becomes unassigned.
                If UnassignedNode Is Nothing Then UnassignedNode = TreeUtils.AddNodeToTree("Unassigned Shelves", UnAssignedNodeID, SDS_Globals.NodeType.Unassigned, clusterNode, -1, SortOrder.Ascending) 'Add Unassigned Node if not foumd in the Treeview

                Select Case e.Action
                    Case DataRowAction.Add
                        Try
                            TreeUtils.AddNodeToTree(nodeVal, e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, UnassignedNode, 3, SortOrder.Ascending)
                        Catch ex As Exception
                        End Try
                    Case DataRowAction.Change
                        ' Looks only under this system's Unassigned node: a shelf not yet listed
                        ' there is added, and one already listed is relabeled.
                        If TreeUtils.FindTreeNodeByID(e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, UnassignedNode, True) Is Nothing Then
                            TreeUtils.AddNodeToTree(nodeVal, e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, UnassignedNode, 3, SortOrder.Ascending)
                        Else
                            TreeUtils.ChangeTreeNode(e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, Me.TreeViewAdv1, nodeVal)
                        End If
                End Select
            End If
        End If
    End Sub

    Private Sub myDiskShelfTable_DiskShelfRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.DiskShelfRowChangeEvent) Handles myDiskShelfTable.DiskShelfRowDeleting
        ' Searches the whole tree because the shelf may sit under a stack or under an Unassigned
        ' node.
        Dim shelfNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.DiskShelfID, SDS_Globals.NodeType.DiskShelf, Me.TreeViewAdv1.Root, True)
        If Not shelfNode Is Nothing Then shelfNode.Remove()
    End Sub

    ''' <summary>
    ''' Unlike the stack and shelf handlers, this one also runs during project initialization. That
    ''' is how storage system nodes exist before PopulateDiskShelfTreeViews looks them up; the last
    ''' argument is False while the project is initializing.
    ''' </summary>
    Private Sub myClustertable_StorageSystemRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myClustertable.StorageSystemRowChanged
        Dim enable As Boolean = True
        If project.initializing Then enable = False

        Select Case e.Action
            Case DataRowAction.Add
                ' New Cluster added.
                TreeUtils.AddNodeToTree(e.Row.ClusterName, e.Row.ClusterID, SDS_Globals.NodeType.StorageSystem, -1, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1, -1, enable)
            Case DataRowAction.Delete
                Exit Sub
            Case DataRowAction.Commit
                Exit Sub
            Case DataRowAction.Change
                ' A Change action relabels the system node with the current ClusterName.
                TreeUtils.ChangeTreeNode(e.Row.ClusterID, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1, e.Row.ClusterName)
        End Select

    End Sub

    Private Sub myClustertable_StorageSystemRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myClustertable.StorageSystemRowDeleting
        ' HasChildren guards Nodes(0), which would fail on an empty tree.
        If Me.TreeViewAdv1.HasChildren Then
            'find the system node
            Dim clusterNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1.Nodes(0), False)
            ' Removing the system node also removes its stacks, shelves and Unassigned node from
            ' the tree.
            If Not clusterNode Is Nothing Then clusterNode.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Opens the editor tab that matches the selected node's type. The Edit menu items in
    ''' TreeViewAdv_MouseUp reuse this method as their handler. A shelf opens the ShelfStack tab for
    ''' its own stack, but only when it sits under a stack; shelves under Unassigned, and the
    ''' Unassigned node itself, open nothing. A storage system opens the FilerCluster tab for its
    ''' PrimaryFilerID.
    ''' </summary>
    Private Sub TreeViewAdv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        If selNode Is Nothing Then Exit Sub
        Dim ID As Long
        Dim type As CalreRix.SDS_Globals.NodeType
        ' Tag holds the TreeUtils.NodeInfo set when the node was created, which carries the node's
        ' type and its row ID.
        Dim ni As TreeUtils.NodeInfo = CType(selNode.Tag, TreeUtils.NodeInfo)
        type = ni.Type
        ni = CType(selNode.Tag, TreeUtils.NodeInfo)
        ID = ni.NodeID

        Select Case type
            Case NodeType.DiskShelf
                If TreeUtils.GetNodeType(selNode.Parent) = NodeType.ShelfStack Then
                    Me.project.raiseOpenTab(SDS_Globals.TabName.ShelfStack, SDS_Globals.NodeType.DiskShelf, SDS_Globals.OpenMode.ReadWrite, FilerDS.DiskShelf.FindByDiskShelfID(ID).StackID, -1, -1)
                End If
            Case NodeType.ShelfStack
                Me.project.raiseOpenTab(SDS_Globals.TabName.ShelfStack, SDS_Globals.NodeType.ShelfStack, SDS_Globals.OpenMode.ReadWrite, ID, -1, -1)
            Case NodeType.StorageSystem
                Me.project.raiseOpenTab(SDS_Globals.TabName.FilerCluster, SDS_Globals.NodeType.Filer, SDS_Globals.OpenMode.ReadWrite, FilerDS.StorageSystem.FindByClusterID(ID).PrimaryFilerID, -1, -1)
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Shows "TypeString: node text" as the tooltip for the node under the cursor. The tooltip is
    ''' reset only when the hovered node differs from the last one.
    ''' </summary>
    Private Sub TreeViewAdv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseMove
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.GetNodeAtPoint(e.X, e.Y)
        If selNode Is Nothing Then Exit Sub
        Dim ni As TreeUtils.NodeInfo = CType(selNode.Tag, TreeUtils.NodeInfo)
        Dim curNodeIndex As Integer
        Dim showToolTip As String

        'Display Tooltip only if node is under cursor
        If Not selNode Is Nothing Then
            'Display Tooltip only if new node is under cursor 
            curNodeIndex = selNode.Index
            If curNodeIndex <> oldNodeIndex OrElse selNode IsNot oldNode Then
                oldNodeIndex = curNodeIndex
                oldNode = selNode
                ' Turning the tooltip off and on again makes the new text take effect for the next
                ' display.
                If ToolTip1 IsNot Nothing And ToolTip1.Active = True Then
                    ToolTip1.Active = False
                End If

                showToolTip = String.Format(ni.TypeString & ": " & selNode.Text)
                ToolTip1.SetToolTip(Me.TreeViewAdv1, showToolTip)
                ToolTip1.Active = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a new context menu on every right click, with items chosen by the type of the clicked
    ''' node. Clicking empty space gives NodeInfo(Unassigned, 0), which matches no case and shows an
    ''' empty menu. Stack and system items need exactly one selected node because their handlers
    ''' read SelectedNode. A right-clicked node outside the selection is made the selected one, so
    ''' the handlers act on it; one inside keeps the selection.
    ''' </summary>
    Private Sub TreeViewAdv_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseUp
        If e.Button = MouseButtons.Right Then
            Dim cm As New ContextMenu
            Dim pointLocation As New Point(e.X, e.Y)
            Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.GetNodeAtPoint(pointLocation)
            Dim ni As TreeUtils.NodeInfo
            If selNode Is Nothing Then
                ni = New TreeUtils.NodeInfo(SDS_Globals.NodeType.Unassigned, 0)
            Else
                ni = CType(selNode.Tag, TreeUtils.NodeInfo)
                If Not Me.TreeViewAdv1.SelectedNodes.Contains(selNode) Then
                    Me.TreeViewAdv1.SelectedNode = selNode
                End If
            End If

            ' The click point is relative to the tree, but the menu is shown on Me, so it goes
            ' through screen coordinates into this control's client coordinates.
            Dim screenPoint As Point = Me.TreeViewAdv1.PointToScreen(pointLocation)
            Dim clientPoint As Point = PointToClient(screenPoint)
            cm.MenuItems.Clear()

            Select Case ni.Type
                Case SDS_Globals.NodeType.StorageSystem
                    If Me.TreeViewAdv1.SelectedNodes.Count = 1 Then
                        cm.MenuItems.Add("Add Stack", AddressOf AddStackHandler)
                        cm.MenuItems.Add("Add Empty FC Stack", AddressOf AddEmptyFCStackHandler)
                        cm.MenuItems.Add("Add Empty ATA Stack", AddressOf AddEmptyATAStackHandler)
                        'To detect DS4243 controllers
                        If CalreRix.ASPEN_Util.IsDS4243Controller(FilerDS.StorageSystem.FindByClusterID(ni.NodeID)) Then
                            cm.MenuItems.Add("Add Empty DS4243 Stack", AddressOf AddEmptyDS4243StackHandler)
                        End If
                        ' To detect DS2246 Controller
                        If CalreRix.ASPEN_Util.IsDS2246Controller(FilerDS.StorageSystem.FindByClusterID(ni.NodeID)) Then
                            cm.MenuItems.Add("Add Empty DS2246 Stack", AddressOf AddEmptyDS2246StackHandler)
                        End If
                    End If
                Case SDS_Globals.NodeType.ShelfStack
                    If Me.TreeViewAdv1.SelectedNodes.Count = 1 Then
                        cm.MenuItems.Add("Delete Stack", AddressOf DeleteStackHandler)
                        ' Both items route to TreeViewAdv1_DoubleClick, so both open the
                        ' ShelfStack tab for the selected stack.
                        cm.MenuItems.Add("Edit Stack", AddressOf TreeViewAdv1_DoubleClick)
                        cm.MenuItems.Add("Update Stack Port Mapping", AddressOf TreeViewAdv1_DoubleClick)
                    End If
                Case SDS_Globals.NodeType.DiskShelf
                    ' Offered whatever the selection size, because DeleteShelfHandler acts on
                    ' every selected node.
                    cm.MenuItems.Add("Delete shelf", AddressOf DeleteShelfHandler)
                    If CalreRix.SDS_Globals.Feature_Advanced Then cm.MenuItems.Add("Edit shelf", AddressOf TreeViewAdv1_DoubleClick)
            End Select
            cm.Show(Me, clientPoint)
        End If
    End Sub
    Public Sub AddStackHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens the ShelfStack tab in Add mode for the selected system's ClusterID; no row is
        ' created here.
        Me.project.raiseOpenTab(SDS_Globals.TabName.ShelfStack, SDS_Globals.NodeType.StorageSystem, SDS_Globals.OpenMode.Add, TreeUtils.GetNodeID(Me.TreeViewAdv1.SelectedNode), -1, -1)
    End Sub
    Public Sub AddEmptyFCStackHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim clusterID As Long = TreeUtils.GetNodeID(selNode)
        ' Adds a stack row with no shelves; its ShelfStackRowChanged Add event then creates the
        ' tree node.
        addEmptyStack(clusterID, "DS14 FC")
    End Sub
    Public Sub AddEmptyATAStackHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim clusterID As Long = TreeUtils.GetNodeID(selNode)
        addEmptyStack(clusterID, "DS14 ATA")
    End Sub
    Public Sub AddEmptyDS4243StackHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim clusterID As Long = TreeUtils.GetNodeID(selNode)
        addEmptyStack(clusterID, "DS4243")
    End Sub
    Public Sub AddEmptyDS2246StackHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim clusterID As Long = TreeUtils.GetNodeID(selNode)

        addEmptyStack(clusterID, "DS2246")
    End Sub
    ''' <summary>
    ''' Deletes the selected stack. Yes keeps its shelves by setting StackID to -1, and
    ''' DiskShelfRowChanged then lists them under Unassigned. No deletes the shelves, but only after
    ''' CheckIfDiskAssigned finds enough unallocated disks. Either way, the stack's ports are then
    ''' released, the row is deleted, and Updated is raised.
    ''' </summary>
    Public Sub DeleteStackHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim selNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim shelfStackId As Long = TreeUtils.GetNodeID(selNode)
        Dim shelfStackRow As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(shelfStackId)

        Dim clusterId As Long = shelfStackRow.ClusterID
        Dim result = MsgBox("Do you want to keep un-stack disk shelves?", MsgBoxStyle.YesNoCancel, "Delete Shelf Stack")
        If result = MsgBoxResult.Cancel Then
            Exit Sub
        ElseIf result = MsgBoxResult.Yes Then
            ' The filter is built by concatenating the numeric ID.
            Dim diskShelfEnumerator1() As DataRow = FilerDS.DiskShelf.Select("stackid = " & shelfStackId)
            Dim diskshelfrow As DiskShelfRow
            For Each drow As DataRow In diskShelfEnumerator1
                diskshelfrow = CType(drow, DiskShelfRow)
                diskshelfrow.StackID = -1
            Next
        ElseIf result = MsgBoxResult.No Then

            Dim msg = CheckIfDiskAssigned(shelfStackId)
            ' A non-empty result is the first disk type whose removal would cut into allocated
            ' disks; nothing is deleted in that case.
            If msg <> String.Empty Then
                MsgBox(msg & " have Aggregate assigned, Please reassign Aggregate and try again", MsgBoxStyle.OkOnly, "Disks Cannot be Deleted")
                Exit Sub
            End If

            Dim diskShelfEnumerator() As DataRow = FilerDS.DiskShelf.Select("stackid = " & shelfStackId)
            For Each drow As DataRow In diskShelfEnumerator
                Dim dsrow As DiskShelfRow = DirectCast(drow, DiskShelfRow)
                dsrow.Delete()
            Next

        End If

        'unmap As it is empty now
        If shelfStackRow.InAFilerPortID > -1 Then helper.setFilerPortStatus(shelfStackRow.InAFilerPortID, False)
        ' Together with the InA line above, every port ID above -1 is released through
        ' helper.setFilerPortStatus with False; -1 marks an unused slot.
        If shelfStackRow.InBFilerPortID > -1 Then helper.setFilerPortStatus(shelfStackRow.InBFilerPortID, False)
        If shelfStackRow.OutAFilerPortID > -1 Then helper.setFilerPortStatus(shelfStackRow.OutAFilerPortID, False)
        If shelfStackRow.OutBFilerPortID > -1 Then helper.setFilerPortStatus(shelfStackRow.OutBFilerPortID, False)

        ' Commits the shelf edits or deletions first. The row handlers ignore Commit actions, so
        ' accepting changes leaves the tree alone.
        Me.FilerDS.DiskShelf.AcceptChanges()
        ' Raises ShelfStackRowDeleting, which removes the stack node along with any shelf nodes
        ' still under it.
        shelfStackRow.Delete()
        Me.FilerDS.ShelfStack.AcceptChanges()
        Me.FilerDS.FilerPort.AcceptChanges()
        RaiseEvent Updated(sender, e)
    End Sub
    Public Sub DeleteShelfHandler(ByVal sender As Object, ByVal e As EventArgs)

        ' Only No returns early; the box offers no Cancel.
        Dim result = MsgBox("Are you sure you want to delete Disk Shelve(s)", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Delete Shelf")
        If result = MsgBoxResult.No Then
            Return
        End If
        ' Rows are collected first because deleting them changes the tree, and with it
        ' SelectedNodes.
        Dim SelNodListSTORAGE As New ArrayList
        Dim selNodeListSHELFSTACK As New ArrayList
        Dim SelNodList As SelectedNodesCollection = Me.TreeViewAdv1.SelectedNodes
        For Each selNode As TreeNodeAdv In SelNodList
            Dim shelfRow As DiskShelfRow = FilerDS.DiskShelf.FindByDiskShelfID(TreeUtils.GetNodeID(selNode))
            SelNodListSTORAGE.Add(shelfRow)
        Next
        ' Passing 0 makes CheckIfDiskAssigned total the disks of the selected nodes instead of
        ' those of one stack.
        Dim msg = CheckIfDiskAssigned(0)
        If msg <> String.Empty Then
            MsgBox(msg & " have Aggregate assigned, Please reassign Aggregate and try again", MsgBoxStyle.OkOnly, "Disks Cannot be Deleted")
            Exit Sub
        End If
        ' Each affected StackID is recorded once before its shelves are deleted, so every stack
        ' that lost shelves can be checked afterwards.
        For Each sls As DiskShelfRow In SelNodListSTORAGE
            If Not selNodeListSHELFSTACK.Contains(sls.StackID) Then selNodeListSHELFSTACK.Add(sls.StackID)
            sls.Delete()
        Next
        ' Commits the deletions before the stacks are tested for emptiness.
        Me.FilerDS.DiskShelf.AcceptChanges()
        For Each ss As Integer In selNodeListSHELFSTACK
            ' A stack left with no shelves is unmapped from its ports; the stack row itself stays.
            If CBool(helper.isShelfStackEmpty(ss)) Then helper.unMapShelfStack(ss, False)
        Next
    End Sub

    ''' <summary>
    ''' Decides whether removing shelves would leave too few free disks of some type. It totals, per
    ''' DiskType, the disks being removed (the selected shelves when StackId is 0, otherwise all
    ''' shelves of that stack), then sums all disks of that type and all DisksAllocated of that
    ''' type. It returns the first type where something is allocated and removed &gt;= total -
    ''' allocated, else String.Empty. Example: 48 disks, 20 allocated, removing 24: 24 &gt;= 28 is
    ''' false, so allowed; removing 28 is blocked.
    ''' </summary>
    Private Function CheckIfDiskAssigned(ByVal StackId As Integer) As String
        Dim SelectedShelfListtoDelete As SelectedNodesCollection = Me.TreeViewAdv1.SelectedNodes
        ' Counts are stored as text and converted back to numbers when they are summed and
        ' compared.
        Dim SelectedShelfDiskList As Dictionary(Of String, String) = New Dictionary(Of String, String)
        If StackId = 0 Then
            For Each selNode As TreeNodeAdv In SelectedShelfListtoDelete
                ' Getting shelf info of selected shelf
                Dim shelfrow As DiskShelfRow = FilerDS.DiskShelf.FindByDiskShelfID(TreeUtils.GetNodeID(selNode))

                ' Adding DiskType and Disk count of selected shelf to map
                If Not SelectedShelfDiskList.ContainsKey(shelfrow.DiskType) Then
                    SelectedShelfDiskList.Add(shelfrow.DiskType, shelfrow.Disks)
                Else
                    SelectedShelfDiskList(shelfrow.DiskType) = CInt(SelectedShelfDiskList(shelfrow.DiskType)) + shelfrow.Disks
                End If
            Next
        Else
            'All The shelfs belongs to SpecificStackId
            Dim diskShelfEnumerator() As DataRow = FilerDS.DiskShelf.Select("stackid = " & StackId)
            For Each drow As DataRow In diskShelfEnumerator
                'Getting the Shelfinfo of a perticular stackid
                Dim shelfrow As DiskShelfRow = CType(drow, DiskShelfRow)

                'Adding DiskType and Disk count of selected shelf to map
                If Not SelectedShelfDiskList.ContainsKey(shelfrow.DiskType) Then
                    SelectedShelfDiskList.Add(shelfrow.DiskType, shelfrow.Disks)
                Else
                    SelectedShelfDiskList(shelfrow.DiskType) = CInt(SelectedShelfDiskList(shelfrow.DiskType)) + shelfrow.Disks
                End If
            Next
        End If

        For Each key As String In SelectedShelfDiskList.Keys
            Dim AvailableDisks As Integer = 0
            ' Apostrophes are doubled so a DiskType containing one still forms a valid filter
            ' literal.
            Dim diskEnum() As DataRow = FilerDS.DiskShelf.Select("DiskType = '" & key.Replace("'", "''") & "'")

            For Each drow As DataRow In diskEnum
                Dim shelf As DiskShelfRow = CType(drow, DiskShelfRow)
                AvailableDisks += shelf.Disks
            Next

            Dim isAllocated As Integer = 0
            Dim diskAlloctedEnum() As DataRow = FilerDS.DiskAllocation.Select("DiskType = '" & key.Replace("'", "''") & "'")
            For Each drow As DataRow In diskAlloctedEnum
                Dim allocateShelf As DiskAllocationRow = CType(drow, DiskAllocationRow)
                isAllocated += allocateShelf.DisksAllocated
            Next

            ' With nothing allocated for a type, removal is never blocked, whatever its size.
            If isAllocated > 0 Then
                If SelectedShelfDiskList(key) >= (AvailableDisks - isAllocated) Then
                    Return key
                End If
            End If
        Next
        Return String.Empty
    End Function
    ''' <summary>
    ''' Creates a shelfless stack of the given type. StackNumber comes from
    ''' helper.getNextStackNumberInCluster. Adding the row raises ShelfStackRowChanged, which shows
    ''' it as "StackN (type, empty, unmapped)". The AcceptChanges Commit is ignored by that handler.
    ''' </summary>
    Private Sub addEmptyStack(ByVal clusterID As Integer, ByVal stackType As String)
        Dim srow As ShelfStackRow = Me.FilerDS.ShelfStack.NewShelfStackRow
        srow.ClusterID = clusterID
        srow.StackType = stackType
        srow.StackNumber = helper.getNextStackNumberInCluster(clusterID)
        Me.FilerDS.ShelfStack.AddShelfStackRow(srow)
        Me.FilerDS.ShelfStack.AcceptChanges()
    End Sub
    Private Sub Treeviewadv1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeViewAdv1.ItemDrag
        Dim treevw As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, TreeViewAdv)
        ' e.Item holds the selected nodes as an array.
        Dim draggedNode As TreeNodeAdv() = TryCast(e.Item, TreeNodeAdv())


        Dim nodeTest As TreeNodeAdv = draggedNode(0)

        ' Only the first node travels as drag data; DragOver and DragDrop work from SelectedNodes
        ' instead.
        Dim result As DragDropEffects = Me.TreeViewAdv1.DoDragDrop(nodeTest, DragDropEffects.Copy Or DragDropEffects.Move)

    End Sub

    ''' <summary>
    ''' Decides whether one node may be dropped on another; DragOver and
    ''' QueryAllowedPositionsForNode use it. Storage systems can never be moved or targeted, the
    ''' Unassigned node cannot be moved, and dropping onto the current parent is refused. Shelf onto
    ''' stack must pass the model and capacity checks, any node onto an Unassigned node is allowed
    ''' unless it already sits in one, and every other pair, such as shelf onto shelf, is refused.
    ''' </summary>
    Private Function isDragAndDroppable(ByVal srcTreeNode As TreeNodeAdv, ByVal dstTreeNode As TreeNodeAdv)
        Dim srctype As SDS_Globals.NodeType = TreeUtils.GetNodeType(srcTreeNode)
        Dim dsttype As SDS_Globals.NodeType = TreeUtils.GetNodeType(dstTreeNode)

        If srctype = NodeType.StorageSystem Or dsttype = NodeType.StorageSystem Or srctype = NodeType.Unassigned Then
            Return False
        End If
        If srcTreeNode.Parent Is dstTreeNode Then
            Return False
        End If

        'Drag Disk shelf ShelfStack
        If dsttype = NodeType.ShelfStack And srctype = NodeType.DiskShelf Then
            Dim nodeStack As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(TreeUtils.GetNodeID(dstTreeNode))
            Dim nodeShelf As DiskShelfRow = FilerDS.DiskShelf.FindByDiskShelfID(TreeUtils.GetNodeID(srcTreeNode))

            ' Each stack type accepts only shelves whose ShelfModel contains its type name. Stack
            ' types not listed here accept any model.
            If nodeStack.StackType = "DS4243" Then
                ' Steps for updating SSD Stack Configuration.
                If Not nodeShelf.ShelfModel.Contains("DS4243") Then Return False
                ' A DS4243 stack must also not mix SSD and non-SSD shelves.
                If CheckForSSDDriveValidation(nodeShelf.ShelfModel, nodeStack.StackID) = False Then Return False

            ElseIf nodeStack.StackType.Contains("DS14") Then

                ' DS14 stacks: an FC stack needs "FC" in the model, and an ATA stack needs "AT"
                ' and must not be a DS4243 model.
                If nodeStack.StackType.Contains("FC") And Not nodeShelf.ShelfModel.Contains("FC") Then Return False
                If nodeStack.StackType.Contains("ATA") And Not nodeShelf.ShelfModel.Contains("AT") Then Return False
                If nodeStack.StackType.Contains("ATA") And nodeShelf.ShelfModel.Contains("DS4243") Then Return False
            ElseIf nodeStack.StackType = "DS2246" Then
                If Not nodeShelf.ShelfModel.Contains("DS2246") Then Return False
            ElseIf nodeStack.StackType = "DS4486" Then
                If Not nodeShelf.ShelfModel.Contains("DS4486") Then Return False
            ElseIf nodeStack.StackType = "DS4246" Then
                If Not nodeShelf.ShelfModel.Contains("DS4246") Then Return False
            End If

            ' Negative Testing for adding more than 24 Disks into ShelfStack

            If Me.FilerDS.DiskShelf.Select("stackid=" & TreeUtils.GetNodeID(dstTreeNode)).Length() + Me.TreeViewAdv1.SelectedNodes.Count() > CalreRix.DiskShelfHelper.getMaxShelfInStack(nodeStack.StackType) Then Return False

            ' The capacity check above counts the shelves already in the stack plus every selected
            ' node against getMaxShelfInStack; e.g. with a maximum of 10, 8 present and 3 selected
            ' gives 11 and the drop is refused. A free shelf number above 0 must also exist.
            If helper.getNextShelfNumber(CInt(TreeUtils.GetNodeID(dstTreeNode)), CalreRix.DiskShelfHelper.getMaxShelfInStack(nodeStack.StackType)) > 0 Then
                Return True
            End If

            Return False

            'Drag DiskShelf to Unassigned
        ElseIf dsttype = NodeType.Unassigned Then
            ' Refuses a move from one Unassigned node into another, which would otherwise pass
            ' because the two parents differ when the systems differ.
            If TreeUtils.GetNodeType(srcTreeNode.Parent) = NodeType.Unassigned Then Return False

            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Keeps a stack homogeneous. A shelf whose model contains "SSD" is refused if any shelf
    ''' already there is not exactly 'DS4243 SSD'. Any other shelf is refused if one 'DS4243 SSD'
    ''' shelf is already there. An empty stack accepts either.
    ''' </summary>
    Private Function CheckForSSDDriveValidation(ByVal ShelfModel As String, ByVal DestStackId As Integer) As Boolean
        If ShelfModel.Contains("SSD") Then
            If Me.FilerDS.DiskShelf.Select("StackId = " & DestStackId & " And ShelfModel <> 'DS4243 SSD'").Length > 0 Then
                Return False
            End If
        Else
            If Me.FilerDS.DiskShelf.Select("StackId = " & DestStackId & " And ShelfModel = 'DS4243 SSD'").Length > 0 Then
                Return False
            End If
        End If
        Return True
    End Function
    Private Sub TreeviewAdv_DragOver(sender As Object, e As DragEventArgs) Handles TreeViewAdv1.DragOver
        Dim srcnode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim treeView1 As TreeViewAdv = TryCast(sender, TreeViewAdv)
        ' DragEventArgs gives screen coordinates, so they are converted before the hit test.
        Dim targetPoint As Point = treeView1.PointToClient(New Point(e.X, e.Y))
        Dim targetNode As TreeNodeAdv = treeView1.GetNodeAtPoint(targetPoint)

        ' Every selected node must be droppable on the target; the first one that fails sets None
        ' and ends the check, so a mixed selection cannot be dropped.
        For Each srcnode In Me.TreeViewAdv1.SelectedNodes
            If (Not srcnode Is Nothing AndAlso Not targetNode Is Nothing) AndAlso (isDragAndDroppable(srcnode, targetNode) = True) Then
                e.Effect = DragDropEffects.Move
                treeviewdiskshelfHighlighterTrack.SetHighlightNode(targetNode, targetPoint)
            Else
                e.Effect = DragDropEffects.None
                Exit Sub
            End If

        Next
    End Sub


    ''' <summary>
    ''' Moves each selected node onto the target and updates the data to match. For each node, the
    ''' tree node is moved first and the row is edited afterwards, so the row-change handlers only
    ''' relabel it. A shelf dropped on a stack takes the stack's ID, the next free shelf number and
    ''' the stack's ClusterID. A stack dropped on Unassigned has its shelves unstacked and is
    ''' deleted.
    ''' </summary>
    Private Sub TreeViewAdv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragDrop
        Dim srcnode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
        Dim treeView1 As TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim targetPoint As Point = treeView1.PointToClient(New Point(e.X, e.Y))
        Dim targetNode As TreeNodeAdv = treeView1.GetNodeAtPoint(targetPoint)

        ' Copies the selection into an array because the loop changes the selection by setting
        ' SelectedNode; an array declared with bound Count - 1 holds exactly Count nodes.
        Dim SelctedNodeList(Me.TreeViewAdv1.SelectedNodes.Count - 1) As TreeNodeAdv
        Dim cnt As Integer = 0

        For Each srcnode In Me.TreeViewAdv1.SelectedNodes
            SelctedNodeList.SetValue(srcnode, cnt)
            cnt += 1
        Next

        For Each srcnode In SelctedNodeList
            If Not srcnode Is Nothing Then
                Dim oldStackID As Integer = -1
                Dim shelfStackRow As ShelfStackRow = Nothing
                Dim EmptyStack As Boolean = False
                Dim stackId As Integer
                ' Moving the node before editing the row matters: DiskShelfRowChanged then finds
                ' the node in its new place and relabels it instead of adding a second one.
                TreeUtils.MoveNode(TreeUtils.GetNodeID(srcnode), TreeUtils.GetNodeType(srcnode), TreeUtils.GetNodeID(targetNode), TreeUtils.GetNodeType(targetNode), Me.TreeViewAdv1)


                Select Case TreeUtils.GetNodeType(srcnode)

                    Case NodeType.DiskShelf
                        Dim shelfRow As DiskShelfRow = FilerDS.DiskShelf.FindByDiskShelfID(TreeUtils.GetNodeID(srcnode))
                        ' Remembered so the stack the shelf leaves can be relabeled or unmapped
                        ' once the move is done.
                        oldStackID = shelfRow.StackID
                        shelfRow.BeginEdit()
                        If TreeUtils.GetNodeType(targetNode) = NodeType.Unassigned Then
                            shelfRow.StackID = -1
                        ElseIf TreeUtils.GetNodeType(targetNode) = NodeType.ShelfStack Then
                            stackId = CInt(TreeUtils.GetNodeID(targetNode))
                            shelfStackRow = FilerDS.ShelfStack.FindByStackID(stackId)
                            ' Emptiness is tested before the shelf joins, so the stack's "empty,
                            ' unmapped" label can be refreshed after the move.
                            If CBool(helper.isShelfStackEmpty(stackId)) Then
                                EmptyStack = True
                            End If
                            shelfRow.StackID = stackId

                            ' The shelf is renumbered within its new stack, bounded by
                            ' getMaxShelfID for that stack type.
                            shelfRow.ShelfID = helper.getNextShelfNumber(stackId, CalreRix.DiskShelfHelper.getMaxShelfID(shelfStackRow.StackType))
                            ' A drop into another storage system's stack moves the shelf to that
                            ' system as well.
                            If shelfRow.ClusterID <> shelfStackRow.ClusterID Then shelfRow.ClusterID = shelfStackRow.ClusterID
                        End If
                        ' EndEdit raises a single Change event covering all the edits above, so
                        ' the moved node is relabeled once with its new shelf number.
                        shelfRow.EndEdit()
                    Case NodeType.ShelfStack
                        ' Stacks are only accepted onto Unassigned, so only that case changes
                        ' data.
                        If TreeUtils.GetNodeType(targetNode) = NodeType.Unassigned Then
                            ' remove stack.
                            ' The stack node, which MoveNode put under Unassigned Shelves, goes
                            ' first, so each unstacked shelf below is listed anew there rather than
                            ' kept under the stack node that the delete would remove.
                            srcnode.Remove()
                            Dim Shelfs() As DataRow = FilerDS.DiskShelf.Select("stackid=" & TreeUtils.GetNodeID(srcnode))
                            Dim stck As DiskShelfRow
                            For Each stck In Shelfs
                                stck.BeginEdit()
                                stck.StackID = -1
                                stck.EndEdit()
                            Next
                            Dim stackRow As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(TreeUtils.GetNodeID(srcnode))
                            If stackRow.InAFilerPortID > -1 Then helper.setFilerPortStatus(stackRow.InAFilerPortID, False)
                            If stackRow.InBFilerPortID > -1 Then helper.setFilerPortStatus(stackRow.InBFilerPortID, False)
                            If stackRow.OutAFilerPortID > -1 Then helper.setFilerPortStatus(stackRow.OutAFilerPortID, False)
                            If stackRow.OutBFilerPortID > -1 Then helper.setFilerPortStatus(stackRow.OutBFilerPortID, False)
                            stackRow.Delete()
                            Me.FilerDS.ShelfStack.AcceptChanges()
                            Me.FilerDS.FilerPort.AcceptChanges()
                        End If
                End Select

                'Saving The Disk Shelf Table
                Me.FilerDS.DiskShelf.AcceptChanges()
                ' Sorts the node's new siblings so the moved node takes its ordered place.
                If srcnode.Parent IsNot Nothing Then srcnode.Parent.Sort()

                If EmptyStack Then
                    If Not shelfStackRow Is Nothing Then
                        Dim stackName = createShelfStackNodeName(shelfStackRow)
                        TreeUtils.ChangeTreeNode(stackId, CalreRix.SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, stackName)
                    End If
                End If

                Me.TreeViewAdv1.SelectedNode = srcnode
                treeviewdiskshelfHighlighterTrack.ClearHighlightNode()

                'Now Deleting Empty Stack
                If oldStackID >= 0 Then
                    ' oldStackID stays -1 for moved stacks and for shelves that came from
                    ' Unassigned, so only a shelf leaving a real stack gets here; if that stack is
                    ' now empty it is unmapped and relabeled.
                    If CBool(helper.isShelfStackEmpty(oldStackID)) Then
                        helper.unMapShelfStack(oldStackID, False)
                        Dim stackRow As ShelfStackRow = FilerDS.ShelfStack.FindByStackID(oldStackID)
                        Dim stackName = createShelfStackNodeName(stackRow)
                        TreeUtils.ChangeTreeNode(oldStackID, CalreRix.SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, stackName)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tracker asks this for each node it may highlight; only SelectedNode is tested here,
    ''' while DragOver tests every selected node. For a refused target, the top sensitive edge is
    ''' half the node height and no selection highlight is drawn. For an allowed target it is a
    ''' quarter and the highlight shows, e.g. a 16-pixel node gives 8 or 4.
    ''' </summary>
    Public Sub QueryAllowedPositionsForNode(ByVal sender As Object, ByVal e As QueryAllowedPositionsEventArgs)
        ' Allow moving nodes to top and bottom of the tree but not onto other nodes.
        If (Not isDragAndDroppable(Me.TreeViewAdv1.SelectedNode, e.HighlightNode)) Then
            ' We want to make sure that the cursor is positioned towards the top of the
            ' the highlighted node before allowing on top of it 

            ' We don't want helper to draw selection highlight
            treeviewdiskshelfHighlighterTrack.EdgeSensitivityOnTop = CInt(e.HighlightNode.Bounds.Height / 2)
            e.ShowSelectionHighlight = False

        Else
            ' Make it possible to move a Node into a folder by allowing the top OR bottom
            ' edge of the branch to act like the top edge for other nodes.

            treeviewdiskshelfHighlighterTrack.EdgeSensitivityOnTop = CInt(e.HighlightNode.Bounds.Height / 4)


            ' This node can be dropped onto or between branches.
            e.ShowSelectionHighlight = True
        End If
    End Sub

    Public Sub QueryDragInsertInfo(ByVal sender As Object, ByVal args As QueryDragInsertInfoEventArgs)
        ' Colors the insertion line the tracker draws while dragging.
        args.DragInsertColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Handles both expand and collapse. Either is cancelled when the mouse is over the node's
    ''' text, so clicking a label never toggles its branch; only clicks outside the text do.
    ''' </summary>
    Private Sub treeViewAdv_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewAdvCancelableNodeEventArgs) Handles TreeViewAdv1.BeforeCollapse _
    , TreeViewAdv1.BeforeExpand
        Dim treeView1 As TreeViewAdv = TryCast(sender, TreeViewAdv)
        Dim pos As Point = treeView1.PointToClient(MousePosition)
        Dim n As TreeNodeAdv = treeView1.GetNodeAtPoint(pos, True)

        'To handle AutoExpand LeftClick on RIGHT edge of node when sorted
        If Not n Is Nothing AndAlso n.TextBounds.Contains(pos) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Builds a stack label as "Stack" &amp; StackNumber &amp; " " &amp; status. An empty stack
    ''' gives "Stack3 (DS2246, empty, unmapped)". With InA on port "0a" of the primary controller
    ''' and OutB on "0b", it gives "Stack3 [0a,0b] (DS2246)". A clustered partner on InB port "1c"
    ''' adds "/1c". A stack with shelves but no mapping gives "(DS2246, unmapped)".
    ''' </summary>
    Private Function createShelfStackNodeName(ByVal srow As CalreRix.FilerDataSet.ShelfStackRow) As String
        Dim strStackName As String
        Dim stkStatus As String

        stkStatus = "(" & srow.StackType & ", " & "empty, unmapped" & ")"
        If Not helper.isShelfStackEmpty(srow.StackID) Then
            Dim cstat As String = String.Empty
            cstat = srow.StackType

            If srow.InAFilerPortID >= 0 Or srow.InBFilerPortID >= 0 Then
                ' stack mapped to at least one controller: 
                ' Detect if stack is mapped to primary controller in cluster, or to secondary controller
                Dim myCluster As CalreRix.FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(srow.ClusterID)

                ' The primary controller's name is taken from whichever In slot points at its
                ' PrimaryFilerID; InA is tested before InB.
                If (srow.InAFilerID > -1 AndAlso srow.InAFilerID = myCluster.PrimaryFilerID) And srow.InAFilerPortID > -1 Then
                    ' stack slot A is mapped to primary controller: 
                    ' check for 2nd LRC cable from HBA controller to stack slot B on same shelfstack
                    stkStatus = Me.FilerDS.FilerPort.FindByPortID(srow.InAFilerPortID).PortName
                    If srow.OutBFilerPortID > -1 Then stkStatus = "[" & stkStatus & "," & Me.FilerDS.FilerPort.FindByPortID(srow.OutBFilerPortID).PortName & "]"
                ElseIf (srow.InBFilerID > -1 AndAlso srow.InBFilerID = myCluster.PrimaryFilerID) And srow.InBFilerPortID > -1 Then
                    ' stack slot B is mapped to primary controller: 
                    stkStatus = Me.FilerDS.FilerPort.FindByPortID(srow.InBFilerPortID).PortName
                    If srow.OutAFilerPortID > -1 Then stkStatus = "[" & stkStatus & "," & Me.FilerDS.FilerPort.FindByPortID(srow.OutAFilerPortID).PortName & "]"
                End If

                ' Now see if this stack is mapped to second storage system in HA pair
                If myCluster.Clustered Then
                    ' Search for second controller
                    Dim stkStatus2 As String = ""
                    If srow.InAFilerID > -1 AndAlso srow.InAFilerID = myCluster.PartnerFilerID Then
                        ' stack slot A is mapped to secondary controller: 
                        ' check for 2nd LRC cable from HBA controller to stack slot B on same shelfstack
                        stkStatus2 = Me.FilerDS.FilerPort.FindByPortID(srow.InAFilerPortID).PortName
                        If srow.OutBFilerPortID > -1 Then stkStatus2 = "[" & stkStatus2 & "," & Me.FilerDS.FilerPort.FindByPortID(srow.OutBFilerPortID).PortName & "]"
                    ElseIf srow.InBFilerID > -1 AndAlso srow.InBFilerID = myCluster.PartnerFilerID Then
                        ' stack slot B is mapped to secondary controller: 
                        stkStatus2 = Me.FilerDS.FilerPort.FindByPortID(srow.InBFilerPortID).PortName
                        If srow.OutAFilerPortID > -1 Then stkStatus2 = "[" & stkStatus2 & "," & Me.FilerDS.FilerPort.FindByPortID(srow.OutAFilerPortID).PortName & "]"
                    End If
                    If stkStatus2.Length > 0 Then stkStatus = stkStatus & "/" & stkStatus2
                End If

                stkStatus = stkStatus & " (" & cstat & ")"
            ElseIf Not srow.IsSwitchPortNameNull AndAlso srow.SwitchPortName <> "" Then
                ' stack slot not mapped to controller, but mapped to switch
                stkStatus = "[" & srow.LocationAB & _
                    ": Port " & srow.SwitchPortName & _
                "]" & "(" & _
                     cstat & _
                 ")"
            Else
                stkStatus = "(" & cstat & ", unmapped)"
            End If
        End If

        strStackName = "Stack" & srow.StackNumber & " " & stkStatus

        Return strStackName
    End Function

    ''' <summary>
    ''' When a port changes, stacks using it are unmapped unless its PortType contains "SAS" (Like
    ''' with * on both sides) or its PortMode is "Initiator". Example: type "FC" with mode "Target"
    ''' unmaps them.
    ''' </summary>
    Private Sub myFilerPortTable_FilerPortRowchanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowChanged
        Dim action As DataRowAction = e.Action

        Select Case action
            Case DataRowAction.Change
                'Port Mode Changes to Initiator , So the System Remove all the device connected to Switch
                If (Not e.Row.PortType Like "*SAS*") AndAlso (e.Row.PortMode <> "Initiator") Then
                    unAssignPortforStack(e.Row.PortID)
                End If
        End Select
    End Sub

    Private Sub myFilerPortTable_FilerPortRowDeleting(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowDeleting
        ' A port that is going away can no longer carry stacks, so every stack slot that uses it
        ' is cleared.
        unAssignPortforStack(e.Row.PortID)
    End Sub
    ''' <summary>
    ''' Clears every stack slot that references the port. In slots lose both their FilerID and their
    ''' port, Out slots only their port. Each edit raises ShelfStackRowChanged, which relabels the
    ''' stack unless the project is initializing.
    ''' </summary>
    Private Sub unAssignPortforStack(ByVal portid As Integer)
        Dim ssrows As ShelfStackRow() = FilerDS.ShelfStack.Select("InAFilerPortID=" & portid)

        For Each ssrow As ShelfStackRow In ssrows
            ssrow.InAFilerID = -1
            ssrow.InAFilerPortID = -1
        Next

        ssrows = FilerDS.ShelfStack.Select("OutAFilerPortID=" & portid)

        For Each ssrow As ShelfStackRow In ssrows
            ssrow.OutAFilerPortID = -1
        Next

        ssrows = FilerDS.ShelfStack.Select("InBFilerPortID=" & portid)

        For Each ssrow As ShelfStackRow In ssrows
            ssrow.InBFilerID = -1
            ssrow.InBFilerPortID = -1
        Next

        ssrows = FilerDS.ShelfStack.Select("OutBFilerPortID=" & portid)

        For Each ssrow As ShelfStackRow In ssrows
            ssrow.OutBFilerPortID = -1
        Next

        FilerDS.ShelfStack.AcceptChanges()
    End Sub
#End Region

#Region " Form Code "
    Private Sub UserControl_DiskShelfTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Attaching the image list here makes the image indices set on nodes, such as 3 for
        ' shelves, resolve to icons.
        TreeViewAdv1.LeftImageList = Me.ImageList1
    End Sub

    ''' <summary>
    ''' Builds the whole tree once the project has finished loading, then sorts it.
    ''' </summary>
    Public Sub ProjectInitDone()
        Dim stopwatch As New Stopwatch()
        stopwatch.Start()

        PopulateDiskShelfTreeViews()

        ' sort all nodes recursively
        Me.TreeViewAdv1.Root.SortOrder = SortOrder.Ascending
        ' SortWithChildNodes is set before Root.Sort so the ascending sort reaches every level:
        ' systems, stacks and shelves.
        Me.TreeViewAdv1.SortWithChildNodes = True
        Me.TreeViewAdv1.Root.Sort()
        stopwatch.Stop()

    End Sub

    ''' <summary>
    ''' Rebuilds the stacks, shelves and Unassigned node of every storage system. It relies on each
    ''' system's node already existing, which myClustertable_StorageSystemRowChanged ensures during
    ''' initialization. BeginEdit and EndEdit bracket the bulk changes.
    ''' </summary>
    Private Sub PopulateDiskShelfTreeViews()
        Me.TreeViewAdv1.BeginEdit()
        For Each srow As CalreRix.FilerDataSet.StorageSystemRow In Me.FilerDS.StorageSystem.Rows

            ' Looked up from the first top-level node, as in the other system lookups; the code
            ' goes on to use it without a null check.
            Dim sNodePrent As TreeNodeAdv = TreeUtils.FindTreeNodeByID(srow.ClusterID, SDS_Globals.NodeType.StorageSystem, Me.TreeViewAdv1.Nodes(0), False)
            Dim imageindex As Integer
            Dim nodeText As String
            Dim nodeVal As String

            ' Clearing first lets the rebuild run more than once without duplicating stacks or
            ' Unassigned nodes.
            sNodePrent.Nodes.Clear()

            For Each shelfStack As ShelfStackRow In srow.GetShelfStackRows()
                ' Image index -1 gives stack nodes no icon.
                Dim childNode As New TreeNodeAdv(createShelfStackNodeName(shelfStack))
                imageindex = -1
                childNode.LeftImageIndices = New Integer() {imageindex}
                childNode.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.ShelfStack, shelfStack.StackID)
                sNodePrent.Nodes.Add(childNode)

                For Each sShelf As DiskShelfRow In shelfStack.GetDiskShelfRows()
                    If sShelf.Cabinet > 0 Then
                        nodeText = "(" & sShelf.Cabinet & "," & sShelf.CabinetSlot & ")"
                    Else
                        nodeText = "(No cabinet position)"
                    End If
                    nodeVal = "(" & sShelf.ShelfID & ") " & sShelf.DiskType & " " & nodeText

                    Try
                        ' Before a stack's first shelf node, the stack is relabeled through
                        ' TreeUtils; childNode is already in the tree, so the lookup by StackID
                        ' finds it.
                        If childNode.Nodes.Count = 0 Then
                            Dim strStackName = createShelfStackNodeName(Me.FilerDS.ShelfStack.FindByStackID(sShelf.StackID))
                            TreeUtils.ChangeTreeNode(sShelf.StackID, SDS_Globals.NodeType.ShelfStack, Me.TreeViewAdv1, strStackName)
                        End If

                        Dim sNode As New TreeNodeAdv(nodeVal)
                        imageindex = 3
                        sNode.LeftImageIndices = New Integer() {imageindex}
                        sNode.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.DiskShelf, sShelf.DiskShelfID)
                        childNode.Nodes.Add(sNode)
                    Catch ex As Exception
                    End Try
                Next
            Next

            ' add Unassigned Node if there are unassigned shelves
            Dim unAssignedShelfs() As DiskShelfRow = FilerDS.DiskShelf.Select("StackId < 0 and clusterID=" & srow.ClusterID)
            ' Unassigned means a negative StackId within this system; the Unassigned node is
            ' created only when at least one such shelf exists.
            If unAssignedShelfs.Length > 0 Then

                Dim UnassignedNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(UnAssignedNodeID, SDS_Globals.NodeType.Unassigned, sNodePrent, True)
                If UnassignedNode Is Nothing Then
                    UnassignedNode = TreeUtils.AddNodeToTree("Unassigned Shelves", UnAssignedNodeID, SDS_Globals.NodeType.Unassigned, sNodePrent, -1, SortOrder.Ascending) 'Add Unassigned Node if not foumd in the Treeview
                End If

                For Each sShelf As DiskShelfRow In unAssignedShelfs
                    ' As in DiskShelfRowChanged, unassigned shelves show only their disk type.
                    nodeVal = sShelf.DiskType

                    Try
                        Dim sNode As New TreeNodeAdv(nodeVal)
                        imageindex = 3
                        sNode.LeftImageIndices = New Integer() {imageindex}
                        sNode.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.DiskShelf, sShelf.DiskShelfID)
                        UnassignedNode.Nodes.Add(sNode)

                    Catch ex As Exception
                    End Try
                Next

            End If
        Next
        ' Ends the bulk edit begun at the top of this method.
        Me.TreeViewAdv1.EndEdit()
    End Sub

#End Region
    
End Class
