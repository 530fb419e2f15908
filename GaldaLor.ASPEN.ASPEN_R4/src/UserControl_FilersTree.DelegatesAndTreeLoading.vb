Imports System.Data.SqlClient
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports System.Linq
Imports Syncfusion.Windows.Forms.Tools
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports GaldaLor.Synergy.Plugin.Interfaces
Imports System.Collections.Generic

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Signature-only delegate types for handlers of the show/clear notifications; Updated is the
    ''' only event declared with one of them here.
    ''' </summary>
    Public Delegate Sub ClearTreeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub ShowAggrEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowAggrEventArgs)
    Public Delegate Sub ShowClusterEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowControllerEventArgs)
    Public Delegate Sub ShowControllerEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowControllerEventArgs)
    Public Delegate Sub ShowDisksEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowDisksEventArgs)
    Public Delegate Sub ShowFlexVolEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowFlexvolEventArgs)
    Public Delegate Sub ShowInterfaceEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowInterfaceEventArgs)
    Public Delegate Sub ShowLUNEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowLUNEventArgs)
    Public Delegate Sub ShowMultiStoreEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowMultiStoreEventArgs)
    Public Delegate Sub ShowQtreeEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowQtreeEventArgs)
    Public Delegate Sub ShowSummaryPanelEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowSummaryPanelEventArgs)
    Public Delegate Sub ShowiGroupEventHandler(ByVal sender As Object, ByVal e As CalreRix.ShowiGroupEventArgs)
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Enum CopyMoveMode As Integer
        MoveMode = 0
        CopyMode = 1
    End Enum

    ''' <summary>
    ''' Values are distinct powers of two, so they combine as bit flags with Or; for example
    ''' ShiftKey Or CtrlKey gives 4 + 8 = 12, and testing (value And CtrlKey) &lt;&gt; 0 detects the
    ''' Ctrl bit.
    ''' </summary>
    Public Enum KeyPressed As Integer
        None = 0
        LeftMouse = 1
        RightMouse = 2
        ShiftKey = 4
        CtrlKey = 8
        MiddleMouse = 16
        AltKey = 32
    End Enum


#Region "Public methods"

    ''' <summary>
    ''' Re-parents a tree node and selects it in its new tree; CurrentParentNode is only checked for
    ''' Nothing, since Remove detaches the node from whatever parent it actually has.
    ''' </summary>
    Public Sub MoveTreeNode(ByVal NodeToMove As TreeNodeAdv, ByVal CurrentParentNode As TreeNodeAdv, ByVal DestinationParentNode As TreeNodeAdv)
        If NodeToMove Is Nothing Or CurrentParentNode Is Nothing Or DestinationParentNode Is Nothing Then Return

        ' The node must leave its old collection before it is added to the destination.
        NodeToMove.Remove()
        DestinationParentNode.Nodes.Add(NodeToMove)
        ' After the add, TreeView is the destination's tree, so the selection moves to the tree
        ' that now owns the node.
        NodeToMove.TreeView.SelectedNode = NodeToMove

    End Sub

#End Region


#Region "Data table events"

    ''' <summary>
    ''' Keeps the MultiStore tree in step with MultiStore table rows; changes made while the project
    ''' is still initializing are skipped, because PopulateFilersTreeViews rebuilds all trees
    ''' afterwards.
    ''' </summary>
    Private Sub myvFilerTable_MultiStoreRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.MultiStoreRowChangeEvent) Handles myvFilerTable.MultiStoreRowChanged
        If project.initializing = True Then Exit Sub
        Select Case e.Action

            Case DataRowAction.Add
                Try
                    ' The new node is placed under the IP space node whose ID matches the row's
                    ' IPSpaceID; any exception is caught and dropped, so the row change still
                    ' completes even if no node was added.
                    TreeUtils.AddNodeToTree(e.Row.Name, e.Row.vFilerID, NodeType.MultiStoreType, e.Row.IPSpaceID, NodeType.IPSpaceType, Me.TreeViewAdv_MultiStore, -1, True)

                Catch ex As Exception

                End Try
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.vFilerID, NodeType.MultiStoreType, Me.TreeViewAdv_MultiStore, e.Row.Name)
            Case DataRowAction.Delete
                ' Nothing is removed here: MultiStoreDeleteNodeHandler removes the node of the
                ' vFiler it deleted, which need not be the selected node.
            Case DataRowAction.Commit
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors VIF table changes into the Network tree, with the same initializing guard as the
    ''' MultiStore handler.
    ''' </summary>
    Private Sub myVIFTable_VIFRowChanged(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.VIFRowChangeEvent) Handles myVIFTable.VIFRowChanged
        If project.initializing = True Then Exit Sub
        Dim changed As Boolean = True
        Dim image As Long
        Select Case e.Action

            Case DataRowAction.Add
                ' Image index 10 is the same literal used for VIF nodes when the trees are first
                ' populated.
                image = 10

                TreeUtils.AddNodeToTree(e.Row.Name, e.Row.VIF_ID, NodeType.vifType, e.Row.IPSpaceID, NodeType.IPSpaceType, Me.TreeViewAdv_Network, image, changed)
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.VIF_ID, NodeType.vifType, Me.TreeViewAdv_Network, e.Row.Name)
            Case DataRowAction.Delete
                ' Tree removal for a deleted VIF happens in myVIFTable_VIFRowDeleting, by ID,
                ' while the row can still be read.
            Case Else
        End Select
    End Sub

#End Region


#Region "Functions override"
    'Overrides ProcessCmdKey

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        'Don't even try to process keys when there are no filers
        If FilerDS.Filer.Rows.Count = 0 Then Return True

        ' F2, Delete, Ctrl+C and Ctrl+V are handled here and fall to the end of the function,
        ' which returns the default False; every other key goes to the base class. With no filer
        ' rows, all keys are swallowed by returning True.
        If keyData = System.Windows.Forms.Keys.F2 Then
            RenameNodeHandler(Nothing, Nothing)
        ElseIf keyData = System.Windows.Forms.Keys.Delete Then
            DeleteNodeHandler(Nothing, Nothing)
        ElseIf keyData = (Keys.Control Or Keys.C) Then
            'Ignore multiselections for copy
            If TreeViewAdv_Storage.SelectedNode IsNot Nothing AndAlso TreeViewAdv_Storage.SelectedNodes.Count = 1 Then
                ' Copy is taken only when exactly one node is selected, so a multi-selection
                ' leaves the previous copy values in place.
                copyNodeID = GetNodeID(Me.TreeViewAdv_Storage.SelectedNode)
                copyNodeType = GetNodeType(Me.TreeViewAdv_Storage.SelectedNode)
            End If
        ElseIf keyData = (Keys.Control Or Keys.V) Then
            ' Unlike copy, paste has no selection check and reads the selected storage node as it
            ' is, including when it is Nothing.
            pasteNodeID = GetNodeID(Me.TreeViewAdv_Storage.SelectedNode)
            pasteNodeType = GetNodeType(Me.TreeViewAdv_Storage.SelectedNode)
        Else
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

    End Function


#End Region

#Region "Public methods (public API) "

    ''' <summary>
    ''' Each Show*Tab method only switches the visible tab page; the trees are not rebuilt.
    ''' </summary>
    Public Sub ShowStorageTab()
        TabControlAdv1.SelectedTab = TabPageAdv_TreeView
    End Sub

    Public Sub ShowNetworkTab()
        TabControlAdv1.SelectedTab = TabPageAdv_Network
    End Sub

    Public Sub ShowMultistoreTab()
        TabControlAdv1.SelectedTab = TabPageAdv_MultiStore
    End Sub

    Public Sub ShowDiskShelfTab()
        TabControlAdv1.SelectedTab = TabPageAdv_DiskShelfView
    End Sub

#End Region

#Region "'#### cut copy paste###"

    ''' <summary>
    ''' Clones the recorded node under the node currently selected in the tree that owns the
    ''' recorded node, then clears checked nodes in all trees and raises Updated. Nothing happens if
    ''' no copy was recorded.
    ''' </summary>
    Private Sub NodePasteHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not oldSelectCopyNode Is Nothing Then
            Dim ancestorNode As TreeNodeAdv
            With Me.oldSelectCopyNode
                ancestorNode = .TreeView.SelectedNode
            End With
            Dim bFlag As Boolean = False

            TreeUtils.cloneNode(Me.oldSelectCopyNode, ancestorNode, Me.FilerDS)
            ClearBackColor()
            RaiseEvent Updated(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Records only a reference to the selected storage node; no cloning happens until
    ''' NodePasteHandler runs, so what gets pasted reflects the node at paste time.
    ''' </summary>
    Private Sub NodeCopyHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        With Me.TreeViewAdv_Storage
            Me.oldSelectCopyNode = .SelectedNode()
        End With

        Me.bCopyMoveMode = CopyMoveMode.CopyMode
    End Sub

    ''' <summary>
    ''' Clears the checked-node collections of the storage, network and MultiStore trees.
    ''' </summary>
    Private Sub ClearBackColor(Optional ByVal lstNodes As TreeNodeAdvCollection = Nothing)
        Me.TreeViewAdv_Storage.CheckedNodes.Clear()
        Me.TreeViewAdv_Network.CheckedNodes.Clear()
        Me.TreeViewAdv_MultiStore.CheckedNodes.Clear()
    End Sub

#End Region


#Region "Canvas Paint"

    ''' <summary>
    ''' Passes the disk shelf tree's Updated notification on to this control's listeners with the
    ''' original sender.
    ''' </summary>
    Private Sub UserControl_DiskShelfTree1_Updated(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserControl_DiskShelfTree1.Updated
        RaiseEvent Updated(sender, e)
    End Sub

#End Region

#Region " Init TreeViews for filers, storage , Disk shelf tree "
    ''' <summary>
    ''' Builds all trees from the data set, then sorts them once; nodes are added with
    ''' SortOrder.None during population so no sorting happens per insert.
    ''' </summary>
    Public Sub ProjectInitDone()
        Dim sw As New Stopwatch()
        sw.Start()
        Call PopulateFilersTreeViews()

        'add in the sorting
        Me.TreeViewAdv_MultiStore.Root.SortOrder = Windows.Forms.SortOrder.Ascending
        ' Ascending sort on each root, together with SortWithChildNodes = True below, makes Sort()
        ' order every level of the tree, not just the top nodes.
        Me.TreeViewAdv_Network.Root.SortOrder = Windows.Forms.SortOrder.Ascending
        Me.TreeViewAdv_Storage.Root.SortOrder = Windows.Forms.SortOrder.Ascending

        Me.TreeViewAdv_MultiStore.SortWithChildNodes = True
        Me.TreeViewAdv_Network.SortWithChildNodes = True
        Me.TreeViewAdv_Storage.SortWithChildNodes = True

        Me.TreeViewAdv_MultiStore.Root.Sort()
        Me.TreeViewAdv_Network.Root.Sort()
        Me.TreeViewAdv_Storage.Root.Sort()
        sw.Stop()
    End Sub

    ''' <summary>
    ''' Rebuilds the storage, network and MultiStore trees from the data set. Each tree's first top
    ''' node must already hold a node per storage system, found by ClusterID. That node's children
    ''' are cleared, then filled from the filer rows: aggregates, volumes, qtrees and LUNs go to the
    ''' storage tree. IP spaces go under the filer in both the network and the MultiStore trees,
    ''' followed by MultiStores, VIFs and NICs.
    ''' </summary>
    Private Sub PopulateFilersTreeViews()
        Dim tvStoChildNode As TreeNodeAdv, tvStoVFParentNode As TreeNodeAdv, tvStoFilerNode As TreeNodeAdv
        Dim tvNetVFParentNode As TreeNodeAdv, tvNetFilerNode As TreeNodeAdv
        Dim tvMultiStoreVFParentNode As TreeNodeAdv, tvMultiStoreFilerNode As TreeNodeAdv

        Dim tvStoVolStoreNode As TreeNodeAdv, tvStoQtreeNode As TreeNodeAdv
        Dim tvMultiStoreStoreNode As TreeNodeAdv, tvMultiStoreToVolNode As TreeNodeAdv
        Dim tvNetIpNode As TreeNodeAdv, tvVIFNode As TreeNodeAdv, tvVifNode1 As TreeNodeAdv

        Dim nodeImage As Integer
        'Starting the big patch of treeview population
        TreeViewAdv_Storage.BeginEdit()
        ' BeginEdit defers redrawing of the trees while thousands of nodes may be added; the
        ' EndEdit calls after the loop resume it.
        TreeViewAdv_Network.BeginEdit()
        TreeViewAdv_MultiStore.BeginEdit()
        TreeViewAdv_Storage.BeginEdit()
        TreeViewAdv_Network.BeginEdit()

        Dim aRow As CalreRix.FilerDataSet.StorageSystemRow
        For Each aRow In Me.FilerDS.StorageSystem.Rows
            ' If a storage system node is missing from any tree, the Nodes access below fails on
            ' Nothing, so the trees must contain every StorageSystem row before this runs.
            tvStoFilerNode = TreeUtils.FindTreeNodeByID(aRow.ClusterID, NodeType.StorageSystemType, TreeViewAdv_Storage.Nodes(0), False)
            tvMultiStoreFilerNode = TreeUtils.FindTreeNodeByID(aRow.ClusterID, NodeType.StorageSystemType, TreeViewAdv_MultiStore.Nodes(0), False)
            tvNetFilerNode = TreeUtils.FindTreeNodeByID(aRow.ClusterID, NodeType.StorageSystemType, TreeViewAdv_Network.Nodes(0), False)

            ' Clearing first means calling this again replaces a system's subtree instead of
            ' appending duplicates.
            CType(tvStoFilerNode.Nodes, Syncfusion.Collections.ArrayListExt).Clear()
            CType(tvNetFilerNode.Nodes, Syncfusion.Collections.ArrayListExt).Clear()
            CType(tvMultiStoreFilerNode.Nodes, Syncfusion.Collections.ArrayListExt).Clear()

            For Each frow As FilerDataSet.FilerRow In aRow.GetFilerRows
                tvStoVolStoreNode = New TreeNodeAdv(frow.Hostname)
                nodeImage = ImageID.FilerType
                ' One specific model value gets its own filer icon; every other model keeps the
                ' generic filer image.
                If frow.Model = "FAS2020" Then
                    nodeImage = ImageID.FAS2020
                End If


                ' The same filer is added under the system node in all three trees, and each
                ' returned node becomes the parent for that tree's next level.
                tvStoVolStoreNode = CType(TreeUtils.AddNodeToTree(frow.Hostname, frow.FilerID, NodeType.FilerType, tvStoFilerNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)
                tvMultiStoreStoreNode = CType(TreeUtils.AddNodeToTree(frow.Hostname, frow.FilerID, NodeType.FilerType, tvMultiStoreFilerNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)
                tvNetIpNode = CType(TreeUtils.AddNodeToTree(frow.Hostname, frow.FilerID, NodeType.FilerType, tvNetFilerNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)

                For Each aggrow As FilerDataSet.AggregateRow In frow.GetAggregateRows
                    nodeImage = ImageID.Aggregate
                    ' tvVIFNode here holds the aggregate node that the volumes are attached to.
                    tvVIFNode = CType(TreeUtils.AddNodeToTree(aggrow.Name, aggrow.AggregateID, NodeType.AggregateType, tvStoVolStoreNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)
                    For Each volrow As FilerDataSet.FlexVolRow In aggrow.GetFlexVolRows()
                        nodeImage = ImageID.Volume
                        tvStoVFParentNode = CType(TreeUtils.AddNodeToTree(volrow.Name, volrow.FlexVolID, NodeType.FlexVolType, tvVIFNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)
                        For Each qtr As FilerDataSet.QtreeRow In volrow.GetQtreeRows

                            nodeImage = ImageID.QTree
                            'check here is qtree is mirror or vault , then change the Image
                            If qtr.IsSnapMirrorIdNull() = False Or qtr.IsSnapVaultIdNull = False Then
                                If (Not qtr.IsSnapMirrorIdNull() AndAlso qtr.SnapMirrorId > -1) OrElse (Not qtr.IsSnapVaultIdNull AndAlso qtr.SnapVaultId > -1) Then
                                    nodeImage = ImageID.snapmirrored_QTree
                                End If
                            End If

                            tvStoQtreeNode = CType(TreeUtils.AddNodeToTree(qtr.Name, qtr.QtreeID, NodeType.QtreeType, tvStoVFParentNode, nodeImage, Windows.Forms.SortOrder.None), TreeNodeAdv)

                            For Each lunrow As FilerDataSet.LUNRow In qtr.GetLUNRows()
                                nodeImage = ImageID.LUN
                                TreeUtils.AddNodeToTree(lunrow.Name, lunrow.LUNID, NodeType.LUNType, tvStoQtreeNode, nodeImage, Windows.Forms.SortOrder.None)
                            Next
                        Next



                        ' LUNs inside a qtree were already placed under that qtree, so only LUNs
                        ' with QtreeID -1 or lower are attached directly to the volume. For
                        ' example, a LUN with QtreeID 3 appears under qtree 3, while one with
                        ' QtreeID -1 appears under the volume, so each LUN shows once.
                        For Each lunrow As FilerDataSet.LUNRow In volrow.GetLUNRows()
                            If lunrow.QtreeID > -1 Then Continue For ' if the LUN is in a qtree then don't add it here.....
                            tvStoChildNode = CType(TreeUtils.AddNodeToTree(lunrow.Name, lunrow.LUNID, NodeType.LUNType, tvStoVFParentNode, ImageID.LUN, Windows.Forms.SortOrder.None), TreeNodeAdv)
                        Next

                    Next
                Next

                'Pupulating the Network ipspace and multistore tree


                For Each ipSpacerow As FilerDataSet.IPSpaceRow In frow.GetIPSpaceRows
                    ' The names are crossed: tvNetVFParentNode is the IP space node in the
                    ' MultiStore tree, and tvMultiStoreToVolNode is the IP space node in the
                    ' network tree.
                    tvNetVFParentNode = CType(TreeUtils.AddNodeToTree(ipSpacerow.Name, ipSpacerow.IPSpaceID, NodeType.IPSpaceType, tvMultiStoreStoreNode, ImageID.networkIPSpaceFolder, Windows.Forms.SortOrder.None), TreeNodeAdv)
                    tvMultiStoreToVolNode = CType(TreeUtils.AddNodeToTree(ipSpacerow.Name, ipSpacerow.IPSpaceID, NodeType.IPSpaceType, tvNetIpNode, ImageID.networkIPSpaceFolder, Windows.Forms.SortOrder.None), TreeNodeAdv)

                    For Each mstorerow As FilerDataSet.MultiStoreRow In ipSpacerow.GetMultiStoreRows
                        ' MultiStore nodes go only in the MultiStore tree, with their volumes
                        ' under them; -1 is passed as the image.
                        tvMultiStoreVFParentNode = CType(TreeUtils.AddNodeToTree(mstorerow.Name, mstorerow.vFilerID, NodeType.MultiStoreType, tvNetVFParentNode, -1, Windows.Forms.SortOrder.None), TreeNodeAdv)
                        For Each volrow As FilerDataSet.FlexVolRow In mstorerow.GetFlexVolRows
                            TreeUtils.AddNodeToTree(volrow.Name, volrow.FlexVolID, NodeType.FlexVolType, tvMultiStoreVFParentNode, ImageID.Volume, Windows.Forms.SortOrder.None)
                        Next
                    Next

                    For Each vifRow As FilerDataSet.VIFRow In ipSpacerow.GetChildRows("IPSpace_VIF")
                        ' Only top-level VIFs (ParentVIFID below 0) are attached to the IP space;
                        ' nested VIFs and member NICs come from the recursive call.
                        If vifRow.ParentVIFID < 0 Then ' if root node, find it's child
                            tvVifNode1 = CType(TreeUtils.AddNodeToTree(vifRow.Name, vifRow.VIF_ID, NodeType.vifType, tvMultiStoreToVolNode, 10, Windows.Forms.SortOrder.None), TreeNodeAdv)
                            loadVIFAndNICInVIF(vifRow.VIF_ID, tvVifNode1)
                        End If
                    Next


                    For Each nicRow As FilerDataSet.NetworkInterfaceRow In ipSpacerow.GetNetworkInterfaceRows
                        ' A NIC is listed at IP-space level when it belongs to no VIF (vifID below
                        ' 0) or carries a VLAN tag other than -1. For example, vifID 5 with
                        ' VLANTag -1 is skipped here because loadVIFAndNICInVIF shows it inside
                        ' VIF 5, while vifID 5 with VLANTag 100 is shown here.
                        If nicRow.vifID >= 0 And Not (Not nicRow.IsVLANTagNull AndAlso nicRow.VLANTag <> -1) Then Continue For

                        ' InterfaceType stores NodeType values, so it is compared with VLANType
                        ' and passed straight through as the node's type; only the icon differs.
                        If nicRow.InterfaceType = NodeType.VLANType Then
                            TreeUtils.AddNodeToTree(nicRow.Name, nicRow.IfaceID, nicRow.InterfaceType, tvMultiStoreToVolNode, ImageID.VLANITF, Windows.Forms.SortOrder.None)
                        Else
                            TreeUtils.AddNodeToTree(nicRow.Name, nicRow.IfaceID, nicRow.InterfaceType, tvMultiStoreToVolNode, ImageID.NIC, Windows.Forms.SortOrder.None)

                        End If
                    Next
                Next
            Next
        Next
        TreeViewAdv_Network.EndEdit()
        TreeViewAdv_MultiStore.EndEdit()
        TreeViewAdv_Storage.EndEdit()


    End Sub

    ''' <summary>
    ''' Depth-first load of one VIF's subtree: child VIFs are found by ParentVIFID and recursed
    ''' into, then that VIF's untagged NICs are added. The ParentVIFID links must form a tree, since
    ''' a cycle would never end the recursion.
    ''' </summary>
    Private Sub loadVIFAndNICInVIF(ByVal vifID As Long, ByVal VIFtn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv)

        Dim tnN As TreeNodeAdv
        ' Load the VIFs and NICs
        For Each rowVIF As FilerDataSet.VIFRow In FilerDS.VIF.Select("ParentVIFID=" & vifID)
            tnN = CType(TreeUtils.AddNodeToTree(rowVIF.Name, (rowVIF.VIF_ID), NodeType.vifType, VIFtn, 10, Windows.Forms.SortOrder.None), TreeNodeAdv)
            loadVIFAndNICInVIF(rowVIF.VIF_ID, tnN)
        Next
        For Each rowNif As FilerDataSet.NetworkInterfaceRow In FilerDS.NetworkInterface.Select("vifID=" & vifID)
            ' NICs with no VLAN tag or a tag of -1 or lower go inside the VIF; tagged ones are already
            ' listed at IP-space level by PopulateFilersTreeViews, so each NIC shows once.
            If rowNif.IsVLANTagNull OrElse rowNif.VLANTag <= -1 Then


                TreeUtils.AddNodeToTree(rowNif.Name, rowNif.IfaceID, rowNif.InterfaceType, VIFtn, ImageID.NIC, Windows.Forms.SortOrder.None)
            End If
        Next

    End Sub

#End Region


End Class
