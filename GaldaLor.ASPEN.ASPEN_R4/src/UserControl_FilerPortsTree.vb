Option Explicit On

Imports CalreRix
Imports CalreRix.SDS_Globals
Imports System.Windows.Forms
Imports System.Diagnostics
Imports Syncfusion.Windows.Forms.Tools

''' <summary>
''' Keeps a tree of storage systems, their filers and non-Ethernet ports in step with the project's
''' FilerDataSet. SetProject binds the three tables and subscribes to InitializationComplete.
''' ProjectInitDone then builds and sorts the whole tree once, and after that the row-changed and
''' row-deleting events add, rename, retype or remove single nodes. The filer and port change
''' handlers ignore events while project.initializing is set, so during load the bulk build is the
''' only source of nodes. Double-clicking any node resolves it to a filer ID and asks the project to
''' open the interconnect editor, and hovering sets a tooltip naming the port role.
''' </summary>
Public Class UserControl_FilerPortsTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' These tables are held WithEvents so the Handles clauses below attach to whichever table is
    ''' assigned in SetProject.
    ''' </summary>
    Private WithEvents myFilerTable As FilerDataSet.FilerDataTable
    Private WithEvents myFilerPortTable As FilerDataSet.FilerPortDataTable
    Private WithEvents myClustertable As FilerDataSet.StorageSystemDataTable
    ''' <summary>
    ''' The node last under the mouse; the tooltip text is only reset when the hovered node differs
    ''' from this one.
    ''' </summary>
    Private oldNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv


    ''' <summary>
    ''' FilerDS is read only after MyBase.SetProject has run, and assigning the WithEvents fields
    ''' here is what connects the row handlers to this project's tables.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        myFilerPortTable = FilerDS.FilerPort
        myFilerTable = FilerDS.Filer
        myClustertable = FilerDS.StorageSystem
        ' The initial tree is built when this event fires, not here, so the rows loaded during
        ' initialization appear in one pass.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        ' Nothing refills the tree after a close until ProjectInitDone runs again for the next
        ' project.
        TreeViewAdv1.Nodes.Clear()
    End Sub

    Private Sub TreeViewAdv1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick
        Dim node As TreeNodeAdv
        node = TreeViewAdv1.SelectedNode

        If (node Is Nothing) Then Exit Sub
        ' Every node's Tag is expected to be a TreeUtils.NodeInfo; CType throws if it is anything
        ' else.
        Dim info As TreeUtils.NodeInfo = CType(node.Tag, TreeUtils.NodeInfo)
        Dim nodeKind As SDS_Globals.NodeType = info.Type
        Dim nodeID As Long = CType(node.Tag, TreeUtils.NodeInfo).NodeID
        ' Every case opens the editor on a filer: a filer uses its own ID, ports and Node entries
        ' look up the owning FilerID by port ID, and a cluster uses its PrimaryFilerID. Any other
        ' node kind does nothing.
        Select Case nodeKind
            Case SDS_Globals.NodeType.Filer
                project.raiseOpenTab(TabName.Interconnect_Editor, nodeKind, OpenMode.Edit, nodeID, -1L, -1L)
            Case SDS_Globals.NodeType.TargetPort, SDS_Globals.NodeType.InitiatorPort, SDS_Globals.NodeType.Node
                Dim FID As Long = FilerDS.FilerPort.FindByPortID(CInt(nodeID)).FilerID
                project.raiseOpenTab(TabName.Interconnect_Editor, SDS_Globals.NodeType.Filer, OpenMode.Edit, FID, -1L, -1L)
            Case SDS_Globals.NodeType.Cluster
                Dim filerID As Long = FilerDS.StorageSystem.FindByClusterID(CInt(nodeID)).PrimaryFilerID
                project.raiseOpenTab(TabName.Interconnect_Editor, SDS_Globals.NodeType.Filer, OpenMode.Edit, filerID, -1L, -1L)
        End Select
    End Sub

    Private Sub Treeviewadv1_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles TreeViewAdv1.ItemDrag
        ' Set the drag node and initiate the DragDrop
        Dim treeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        ' The dragged item is cast to an array of nodes, and only its first element is passed to
        ' DoDragDrop.
        Dim tNode() As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TryCast(e.Item(), Syncfusion.Windows.Forms.Tools.TreeNodeAdv())
        Dim NN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tNode(0)

        treeView.DoDragDrop(NN, DragDropEffects.Move Or DragDropEffects.Copy)
    End Sub
    Private Sub myFilerTable_FilerRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowChanged
        ' Skipped during load because ProjectInitDone builds the whole tree afterwards.
        If project.initializing Then Exit Sub
        Select Case e.Action
            Case DataRowAction.Add
                Try
                    ' The filer is placed under its cluster's node, and any exception is
                    ' traced, so a failed insert leaves the tree without that filer.
                    TreeUtils.AddNodeToTree(e.Row.Hostname, e.Row.FilerID, SDS_Globals.NodeType.Filer, e.Row.ClusterID, SDS_Globals.NodeType.Cluster, TreeViewAdv1, -1, True)
                Catch ex As Exception
                    Trace.TraceError("Could not add filer {0} to the tree: {1}", e.Row.FilerID, ex)
                End Try
            ' Removal is done in FilerRowDeleting, while the row's FilerID can still be read.
            Case DataRowAction.Delete

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.FilerID, SDS_Globals.NodeType.Filer, TreeViewAdv1, e.Row.Hostname)
            Case DataRowAction.Commit

        End Select
    End Sub

    Private Sub myFilerPortTable_FilerPortRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowChanged
        If project.initializing Then Exit Sub
        ' Deletions are handled in FilerPortRowDeleting instead.
        If e.Action = DataRowAction.Delete Or e.Action = DataRowAction.Commit Then Exit Sub     'do nothing if the row is in the process of being deleted or committed
        If e.Row.PortType = "Ethernet" Then Exit Sub ' don't add or change network ports
        Dim newType As Integer
        Dim oldType As Integer
        ' For a PortMode other than these two, newType and oldType stay 0.
        If e.Row.PortMode = "Initiator" Then
            newType = SDS_Globals.NodeType.InitiatorPort
            oldType = SDS_Globals.NodeType.TargetPort
        ElseIf e.Row.PortMode = "Target" Then
            newType = SDS_Globals.NodeType.TargetPort
            oldType = SDS_Globals.NodeType.InitiatorPort
        End If
        Select Case e.Action
            Case DataRowAction.Add
                TreeUtils.AddNodeToTree(e.Row.PortName, e.Row.PortID, newType, e.Row.FilerID, SDS_Globals.NodeType.Filer, TreeViewAdv1, -1, True)
            ' Example: when a port's mode goes from "Target" to "Initiator", no InitiatorPort node
            ' exists, so the old TargetPort node is found and removed, and a new InitiatorPort
            ' node is added under the filer.
            Case DataRowAction.Change
                ' find the appropriate tree node
                If TreeUtils.FindTreeNodeByID(e.Row.PortID, newType, TreeViewAdv1.Root, True) IsNot Nothing Then
                    ' if the port's node is already the right type, just change the name
                    TreeUtils.ChangeTreeNode(e.Row.PortID, newType, TreeViewAdv1, e.Row.PortName)
                Else
                    'otherwise, the port's node is the wrong type. Remove it and make a new one.
                    Dim PortNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.PortID, oldType, TreeViewAdv1.Root, True)
                    If PortNode IsNot Nothing Then
                        PortNode.Remove()
                    End If
                    TreeUtils.AddNodeToTree(e.Row.PortName, e.Row.PortID, newType, e.Row.FilerID, SDS_Globals.NodeType.Filer, TreeViewAdv1, -1, True)
                End If

        End Select
    End Sub


    ''' <summary>
    ''' Unlike the filer and port handlers, this handler has no initializing check.
    ''' </summary>
    Private Sub myClustertable_StorageSystemRowChanged(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myClustertable.StorageSystemRowChanged
        Select Case e.Action
            Case DataRowAction.Add
                ' A storage system is a top-level node, so its parent ID is -1.
                TreeUtils.AddNodeToTree(e.Row.ClusterName, e.Row.ClusterID, SDS_Globals.NodeType.Cluster, -1, SDS_Globals.NodeType.Cluster, TreeViewAdv1, -1, True)
            Case DataRowAction.Delete
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ClusterID, SDS_Globals.NodeType.Cluster, TreeViewAdv1, e.Row.ClusterName)
            Case DataRowAction.Commit
        End Select
    End Sub

    ''' <summary>
    ''' The filer node is removed while the row still exists, and its port nodes go with it as its
    ''' children.
    ''' </summary>
    Private Sub myFilerTable_FilerRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowDeleting
        Dim tNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.FilerID, SDS_Globals.NodeType.Filer, TreeViewAdv1.Root, True)
        If Not (tNode Is Nothing) Then
            tNode.Remove()
        End If
    End Sub
    Private Sub myClustertable_StorageSystemRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myClustertable.StorageSystemRowDeleting
        Dim tnode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.Cluster, TreeViewAdv1.Root, True)
        If Not (tnode Is Nothing) Then
            tnode.Remove()
        End If
    End Sub

    ''' <summary>
    ''' The tooltip is set on the whole tree control, so its text is swapped each time the pointer
    ''' moves onto a different node.
    ''' </summary>
    Private Sub Treeviewadv1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseMove
        Dim info As String = String.Empty
        Dim myNode As TreeNodeAdv
        myNode = TreeViewAdv1.GetNodeAtPoint(e.X, e.Y)

        If (myNode Is Nothing) Then
            Exit Sub
        End If

        If Not (myNode Is Nothing) Then
            If (myNode IsNot oldNode) Then
                Me.oldNode = myNode

                ' Only port nodes get text. For any other node the tooltip is set to an empty
                ' string, which shows nothing.
                Select Case (TreeUtils.GetNodeType(myNode))
                    Case SDS_Globals.NodeType.InitiatorPort
                        info = "Initiator port"
                    Case SDS_Globals.NodeType.TargetPort
                        info = "Target port"

                End Select

                ' The tooltip is turned off before its text changes and back on afterwards, so the
                ' new text takes effect at once.
                If Not Me.ToolTip1 Is Nothing And Me.ToolTip1.Active = True Then
                    Me.ToolTip1.Active = False
                End If
                Me.ToolTip1.SetToolTip(Me.TreeViewAdv1, info)
                Me.ToolTip1.Active = True
            End If
        End If
    End Sub


    Public Sub ProjectInitDone()
        ' The elapsed time is measured but never read.
        Dim sw As Stopwatch = New Stopwatch()
        sw.Start()
        PopulateFilerPortTreeViews()
        ' Nodes were added with SortOrder.None, so one recursive ascending sort runs after the
        ' build.
        TreeViewAdv1.Root.SortOrder = System.Windows.Forms.SortOrder.Ascending
        TreeViewAdv1.SortWithChildNodes = True
        TreeViewAdv1.Root.Sort()
        sw.Stop()
    End Sub

    Private Sub PopulateFilerPortTreeViews()
        ' BeginEdit and EndEdit bracket the bulk insertion.
        TreeViewAdv1.BeginEdit()
        Dim realNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim realImageIndex As Integer
        Dim newType, oldType As Integer

        Dim clusterNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        For Each storageSystemRow As FilerDataSet.StorageSystemRow In FilerDS.StorageSystem.Rows
            'Find or create the cluster root node - we aren't coming from a project view, so don't make any nodes
            clusterNode = TreeUtils.FindTreeNodeByID(storageSystemRow.ClusterID, SDS_Globals.NodeType.Cluster, TreeViewAdv1.Root, True)
            ' Clearing the cluster's children first lets a repeat run rebuild the subtree without
            ' duplicating filers. If FindTreeNodeByID returns Nothing, this line throws.
            clusterNode.Nodes.Clear() ' Delete any existing sub-tree.

            For Each filerRow As FilerDataSet.FilerRow In storageSystemRow.GetFilerRows
                ' realImageIndex is never assigned, so every node gets image index 0.
                realNode = TreeUtils.AddNodeToTree(filerRow.Hostname, filerRow.FilerID, SDS_Globals.NodeType.Filer, clusterNode, realImageIndex, System.Windows.Forms.SortOrder.None)
                For Each portRow As FilerDataSet.FilerPortRow In filerRow.GetFilerPortRows

                    ' Ethernet ports are left out here, matching the check in the port change
                    ' handler.
                    If (portRow.PortType = "Ethernet") Then
                        Continue For ' Don't add or refresh Ethernet ports
                    End If

                    If portRow.PortMode = "Initiator" Then
                        newType = SDS_Globals.NodeType.InitiatorPort
                        oldType = SDS_Globals.NodeType.TargetPort
                    ElseIf portRow.PortMode = "Target" Then
                        newType = SDS_Globals.NodeType.TargetPort
                        oldType = SDS_Globals.NodeType.InitiatorPort
                    End If
                    TreeUtils.AddNodeToTree(portRow.PortName, portRow.PortID, newType, realNode, realImageIndex, System.Windows.Forms.SortOrder.None)

                Next
            Next
        Next
        TreeViewAdv1.EndEdit()
    End Sub

    ''' <summary>
    ''' The row's current mode isn't consulted: the port node is looked up as an initiator first,
    ''' then as a target, and the first match is removed.
    ''' </summary>
    Private Sub myFilerPortTable_FilerPortRowDeleting(ByVal sender As System.Object, ByVal e As CalreRix.FilerDataSet.FilerPortRowChangeEvent) Handles myFilerPortTable.FilerPortRowDeleting
        Dim PortNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.PortID, SDS_Globals.NodeType.InitiatorPort, TreeViewAdv1.Root, True)
        If Not (PortNode Is Nothing) Then
            PortNode.Remove()
        Else
            PortNode = TreeUtils.FindTreeNodeByID(e.Row.PortID, SDS_Globals.NodeType.TargetPort, TreeViewAdv1.Root, True)
            If Not (PortNode Is Nothing) Then
                PortNode.Remove()
            End If
        End If
    End Sub
End Class
