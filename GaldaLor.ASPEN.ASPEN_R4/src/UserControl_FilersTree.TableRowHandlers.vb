Imports System.Windows.Forms

Imports Syncfusion.Windows.Forms.Tools
Imports System.ComponentModel
Imports System.Collections.Generic
Imports Model.Things
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.FilerDataSet

Imports System.Data

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' Runs before the LUN row is removed, so e.Row's IDs can still be read. The node is looked up
    ''' first, the volume's space is recalculated, and the application storage rows that point at
    ''' the LUN are deleted before the LUN's node is taken off the storage tree.
    ''' </summary>
    Private Sub myLUNTable_RowDeleting(ByVal sender As Object, ByVal e As LUNRowChangeEvent) Handles myLUNTable.LUNRowDeleting

        ' A LUN is being deleted.
        Dim myTreeNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.LUNID, NodeType.LUN, Me.TreeViewAdv_Storage.Root, True)

        ' Recalc the space used for the lun's volume.
        helper.RecalcVolumeSizes(e.Row.VolumeID)

        ' Delete any applications that use the LUN.
        Dim ASRow As ApplicationStorageRow

        ' The filter matches application storage rows by container type and container ID, so a LUN
        ' with ID 42 selects only rows whose containerType is the LUN node type and whose
        ' containerID is 42.
        For Each ASRow In CType(FilerDS.ApplicationStorage, ApplicationStorageDataTable).Select("containerType='" & NodeType.LUN & "' and containerID=" & e.Row.LUNID)
            ASRow.Delete()
        Next
        ' AcceptChanges turns the deleted rows into removed rows, so they do not linger in the
        ' Deleted state.
        FilerDS.ApplicationStorage.AcceptChanges()

        ' FindTreeNodeByID can return Nothing when no node with this ID exists, and then only the
        ' data is cleaned up.
        If Not myTreeNode Is Nothing Then
            myTreeNode.Remove()
        End If

    End Sub



    ''' <summary>
    ''' Keeps qtree nodes in the storage tree in step with qtree rows. Add puts a node under the
    ''' qtree's volume. Change renames the node, carries the qtree's filer and volume down to its
    ''' LUN and SnapMirror rows, and then reparents the node. Delete does nothing here because
    ''' myQtreeTable_RowDeleting removes the node.
    ''' </summary>
    Sub Tree_Qtree_RowChanged(ByVal sender As Object, ByVal e As QtreeRowChangeEvent) Handles myQtreeTable.QtreeRowChanged
        Console.WriteLine("add_qtree_handler")

        ' While the project is initializing, row events are ignored and the trees are left alone;
        ' every changed handler in this control starts with the same guard.
        If project.initializing Then
            Exit Sub
        End If

        Select Case e.Action

            Case DataRowAction.Add

                Try
                    'Determine the node color
                    Dim ColorIndex As Integer = ImageID.QTree
                    ' An ID of -1 or less means no link. For example, SnapMirrorId 5 with
                    ' SnapVaultId -1 gives colour 35, while both at -1 keep the default 33.
                    If Not e.Row.IsSnapMirrorIdNull Or Not e.Row.IsSnapVaultIdNull Then
                        If (Not e.Row.IsSnapMirrorIdNull AndAlso e.Row.SnapMirrorId > -1) OrElse (Not e.Row.IsSnapVaultIdNull AndAlso e.Row.SnapVaultId > -1) Then
                            ColorIndex = ImageID.snapmirrored_QTree
                        End If
                    End If

                    ' The empty Catch swallows any failure, so a failed add leaves the row without
                    ' a tree node and no error is raised.
                    TreeUtils.AddNodeToTree(e.Row.Name, e.Row.QtreeID, NodeType.Qtree, e.Row.VolumeID, NodeType.Volume, Me.TreeViewAdv_Storage, ColorIndex)

                Catch ex As System.Exception
                    'try/catch added to aid debugging
                End Try

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.QtreeID, NodeType.Qtree, Me.TreeViewAdv_Storage, e.Row.Name)

                ' The child data rows are brought up to date before MoveNode reparents the tree
                ' node under the volume named by the row's current VolumeID.
                ChangeSubContainers(e.Row.QtreeID, NodeType.Qtree)

                TreeUtils.MoveNode(e.Row.QtreeID, NodeType.Qtree, e.Row.VolumeID, NodeType.Volume, Me.TreeViewAdv_Storage)

            ' Tree removal for a deleted qtree happens in myQtreeTable_RowDeleting, while the row
            ' can still be read.
            Case DataRowAction.Delete

            Case DataRowAction.Commit
                '   Do nothing

        End Select

    End Sub


    ''' <summary>
    ''' Cascades a qtree deletion through its dependants: CIFS shares, NFS exports and application
    ''' storage first, then SnapMirror and SnapVault relationships, then LUNs, with AcceptChanges
    ''' after each group. The tree node is looked up at the start and removed at the very end.
    ''' </summary>
    Private Sub myQtreeTable_RowDeleting(ByVal sender As Object, ByVal e As QtreeRowChangeEvent) Handles myQtreeTable.QtreeRowDeleting

        ' A Qtree is being deleted.
        Dim myTreeNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.QtreeID, NodeType.Qtree, Me.TreeViewAdv_Storage.Root, True)

        ' Delete any CIFS shares using that qtree.
        Dim csRow As CIFSShareRow
        ' GetCIFSShareRows returns an array of the related rows, so deleting them inside the loop
        ' does not change the collection being walked.
        For Each csRow In e.Row.GetCIFSShareRows()
            csRow.Delete()
        Next
        ' Delete any NFSExports using that qtree.
        Dim nfsRow As NFSExportRow
        For Each nfsRow In e.Row.GetNFSExportRows()
            nfsRow.Delete()
        Next
        ' Delete any applications that use the qtree.
        Dim ASRow As ApplicationStorageRow

        ' The same container type and ID filter used for LUNs, here with the qtree type and the
        ' qtree's ID.
        For Each ASRow In CType(FilerDS.ApplicationStorage, ApplicationStorageDataTable).Select("containerType='" & NodeType.Qtree & "' and containerID=" & e.Row.QtreeID)
            ASRow.Delete()
        Next

        FilerDS.CIFSShare.AcceptChanges()
        FilerDS.NFSExport.AcceptChanges()
        FilerDS.ApplicationStorage.AcceptChanges()

        ' Delete any SnapMirrors that use the qtree.
        Dim smRow As SnapMirrorRow
        For Each smRow In e.Row.GetSnapMirrorRows
            ' Select runs twice, once to test for a match and once to take the first match, so
            ' only one qtree that carries this SnapMirror ID is deleted. Deleting that qtree
            ' raises this same deleting event again for that row, which cascades its own
            ' dependants.
            If FilerDS.Qtree.Select("SnapMirrorId = " & smRow.SnapMirrorID).Length > 0 Then
                FilerDS.Qtree.Select("SnapMirrorId = " & smRow.SnapMirrorID)(0).Delete()
                FilerDS.Qtree.AcceptChanges()
            End If
            ' The SnapMirror row itself is deleted whether or not a matching qtree was found.
            smRow.Delete()

        Next

        ' Delete any SnapVaults that use the qtree.
        Dim svRow As SnapVaultRow
        For Each svRow In e.Row.GetSnapVaultRows
            If FilerDS.Qtree.Select("SnapVaultId = " & svRow.SnapVaultID).Length > 0 Then
                ' Same pattern as for SnapMirrors: the first qtree that carries this SnapVault ID
                ' is deleted, which re-enters this handler for that qtree.
                FilerDS.Qtree.Select("SnapVaultId = " & svRow.SnapVaultID)(0).Delete()
                FilerDS.Qtree.AcceptChanges()
            End If

            svRow.Delete()

        Next

        ' These deletions are committed once, after both loops, rather than for each row.
        FilerDS.SnapMirror.AcceptChanges()
        FilerDS.SnapVault.AcceptChanges()

        ' Delete any LUNS that use the qtree.
        Dim lunRow As LUNRow

        ' Each LUN delete raises myLUNTable_RowDeleting. That handler recalculates the volume's
        ' sizes, removes the LUN's application storage rows and removes the LUN's node.
        For Each lunRow In e.Row.GetLUNRows()
            lunRow.Delete()
        Next
        FilerDS.LUN.AcceptChanges()

        ' The qtree node is removed last, after its LUN child nodes have already been removed by
        ' the LUN handler.
        If Not myTreeNode Is Nothing Then
            myTreeNode.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors IP space rows into both the multistore and network trees, always under the owning
    ''' filer and with colour 12. Change renames the node in both trees. Delete does nothing here
    ''' because delete_ipspace_handler removes the nodes by ID while the row can still be read.
    ''' </summary>
    Public Sub add_ipspace_handler(ByVal sender As Object, ByVal e As IPSpaceRowChangeEvent) Handles myIPSpaceTable.IPSpaceRowChanged

        Dim VolContainer As Boolean = True ' for ipspace nodes, this determines whether the node needs to exist in the volumes or in the network interface

        If project.initializing Then
            Exit Sub
        End If

        Select Case e.Action
            Case DataRowAction.Add
                'got a new ipspace, add it
                TreeUtils.AddNodeToTree(e.Row.Name, e.Row.IPSpaceID, NodeType.IPSpace, e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_MultiStore, ImageID.networkIPSpaceFolder, VolContainer)
                TreeUtils.AddNodeToTree(e.Row.Name, e.Row.IPSpaceID, NodeType.IPSpace, e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_Network, ImageID.networkIPSpaceFolder, VolContainer)

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_MultiStore, e.Row.Name)
                TreeUtils.ChangeTreeNode(e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_Network, e.Row.Name)

            Case DataRowAction.Delete
                ' Tree removal for a deleted IP space happens in delete_ipspace_handler, while the
                ' row can still be read.

            Case DataRowAction.Commit
                'nothing to do

        End Select

    End Sub

    ''' <summary>
    ''' Runs before the row is removed. It searches the network and multistore trees from their
    ''' roots for a node with this IP space ID and removes each node it finds.
    ''' </summary>
    Public Sub delete_ipspace_handler(ByVal sender As Object, ByVal e As IPSpaceRowChangeEvent) Handles myIPSpaceTable.IPSpaceRowDeleting
        Dim myTreeNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_Network.Root, True)
        If Not myTreeNode Is Nothing Then
            myTreeNode.Remove()
        End If
        Dim myTreeNode2 As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_MultiStore.Root, True)
        If Not myTreeNode2 Is Nothing Then
            myTreeNode2.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors network interface rows into the network tree. The colour comes from the interface
    ''' type, and the parent is either the IP space node or the virtual interface node. Change
    ''' reparents the node when needed, re-sorts its siblings and renames it. Delete does nothing
    ''' here because myNetworkTable_NetworkInterfaceRowDeleting removes the node by ID.
    ''' </summary>
    Public Sub add_network_handler(ByVal sender As Object, ByVal e As NetworkInterfaceRowChangeEvent) Handles myNetworkTable.NetworkInterfaceRowChanged

        Dim ColorIndex As Long = ImageID.NIC ' Physical nodes are one color, virtual nodes are a different color
        ' In addition, the node is determined to get colored on whether it is exportable or not
        Dim VolContainer As Boolean = True ' for network nodes, this determines whether the node needs to exist in the volumes or in the network interface

        If project.initializing Then
            Exit Sub
        End If

        Select Case e.Action

            Case DataRowAction.Add


                ' Colours: 9 for any other type, 10 for a virtual interface, 11 for cluster
                ' failover and 12 for an IP space. For example, a VirtualInterface row gets 10.
                If e.Row.InterfaceType = NodeType.VirtualInterface Then
                    ColorIndex = 10
                ElseIf e.Row.InterfaceType = NodeType.ClusterFailover Then
                    ColorIndex = 11
                ElseIf e.Row.InterfaceType = NodeType.IPSpace Then 'IPSpace case: we add a template node here, which will trigger the "Add" of a physical port underneath it
                    ColorIndex = ImageID.networkIPSpaceFolder
                End If

                Try


                    ' With vifID -1, the node goes under IP space IPSpaceID. With vifID 3 on a
                    ' physical port, it goes under virtual interface node 3. A cluster failover
                    ' interface always goes under its IP space, whatever its vifID.
                    If e.Row.vifID < 0 OrElse e.Row.InterfaceType = NodeType.ClusterFailover Then
                        TreeUtils.AddNodeToTree(e.Row.Name, e.Row.IfaceID, e.Row.InterfaceType, e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_Network, ColorIndex, VolContainer)
                    Else
                        TreeUtils.AddNodeToTree(e.Row.Name, e.Row.IfaceID, e.Row.InterfaceType, e.Row.vifID, NodeType.VirtualInterface, Me.TreeViewAdv_Network, ColorIndex, VolContainer)
                    End If

                Catch ex As System.Exception
                    'try/catch added to aid debugging
                End Try

            Case DataRowAction.Change
                ' All three lookups search the whole network tree. A parent that is not found is
                ' Nothing, and then no move is made.
                Dim myTreeNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.IfaceID, e.Row.InterfaceType, Me.TreeViewAdv_Network.Root, True)
                Dim parentNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.IPSpaceID, NodeType.IPSpace, Me.TreeViewAdv_Network.Root, True)
                Dim parentvIFNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.vifID, NodeType.VirtualInterface, Me.TreeViewAdv_Network.Root, True)
                If Not myTreeNode Is Nothing Then
                    If e.Row.vifID < 0 OrElse e.Row.InterfaceType = NodeType.ClusterFailover Then
                        ' A move is made only when the node has a parent, the target exists and
                        ' the node is not already under that target.
                        If Not myTreeNode.Parent Is Nothing AndAlso Not parentNode Is Nothing AndAlso Not myTreeNode.Parent Is parentNode Then
                            ' If this node is not in the proper parent node, then move it to the ipspace node.
                            MoveTreeNode(myTreeNode, myTreeNode.Parent, parentNode)
                        End If
                    Else
                        If Not myTreeNode.Parent Is Nothing AndAlso Not parentvIFNode Is Nothing AndAlso Not myTreeNode.Parent Is parentvIFNode Then
                            ' If this node is not in the proper parent node, then move it to the vif node.
                            MoveTreeNode(myTreeNode, myTreeNode.Parent, parentvIFNode)
                        End If
                    End If
                    ' Sorts whichever node is the node's parent after the possible move, so its
                    ' siblings stay in order.
                    myTreeNode.Parent.Sort()
                End If

                ' The rename runs last and finds the node by ID again, so it works whether or not
                ' the node was moved.
                TreeUtils.ChangeTreeNode(e.Row.IfaceID, e.Row.InterfaceType, Me.TreeViewAdv_Network, e.Row.Name)


            Case DataRowAction.Delete
                ' Tree removal for a deleted interface happens in
                ' myNetworkTable_NetworkInterfaceRowDeleting, while the row can still be read.


            Case DataRowAction.Commit
                'nothing to do

        End Select
    End Sub

    ''' <summary>
    ''' ColumnChanging fires before the new value is stored. So e.Row!FilerID still holds the old
    ''' filer while e.ProposedValue holds the new one, and this lets the aggregate node be moved
    ''' from the old filer node to the new one. Detached and deleted rows are ignored.
    ''' </summary>
    Public Sub AggrTableColumnChangeHandler(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles myAggrTable.ColumnChanging

        If e.Row.RowState = DataRowState.Detached Or e.Row.RowState = DataRowState.Deleted Then
            ' No need to notify the user since nothing will be effected.  Exit this subroutine.
            Exit Sub
        End If


        ' A column's Caption defaults to its ColumnName in ADO.NET, so this matches the FilerID
        ' column unless a different caption was set.
        If e.Column.Caption = "FilerID" Then
            ' The cluster ID for this aggregate has changed.

            ' First retrieve the original cluster and new cluster node objects, and the node that is being moved.

            Dim OrigClusterID As Long = CLng(e.Row!FilerID)
            Dim OrigClusterNode As TreeNodeAdv
            Dim NewClusterID As Long = CLng(e.ProposedValue)
            Dim NewClusterNode As TreeNodeAdv
            Dim myAggregateID As Long = CLng(e.Row!AggregateID)
            Dim myAggregateNode As TreeNodeAdv

            ' These searches start at Nodes(0), the first top-level node, and not at Root, so only
            ' that branch is searched. Any of the three nodes can come back Nothing.
            OrigClusterNode = TreeUtils.FindTreeNodeByID(OrigClusterID, NodeType.Filer, Me.TreeViewAdv_Storage.Nodes(0), True)
            NewClusterNode = TreeUtils.FindTreeNodeByID(NewClusterID, NodeType.Filer, Me.TreeViewAdv_Storage.Nodes(0), True)
            myAggregateNode = TreeUtils.FindTreeNodeByID(myAggregateID, NodeType.Aggregate, Me.TreeViewAdv_Storage.Nodes(0), True)

            ' MoveTreeNode is given the aggregate node, its current filer node and its target
            ' filer node.
            MoveTreeNode(myAggregateNode, OrigClusterNode, NewClusterNode)

        End If


        ' The rename runs here only for rows in the Unchanged state. Added or already modified
        ' rows are renamed by Table_Aggregate_RowChanged when the change is stored.
        If e.Column.Caption = "Name" AndAlso e.Row.RowState = DataRowState.Unchanged Then
            Dim myID As Long = CLng(e.Row!AggregateID)
            Dim myAggrNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(myID, NodeType.Aggregate, Me.TreeViewAdv_Storage.Nodes(0), True)

            RenameNodeText(myAggrNode, CStr(e.ProposedValue))
        End If

    End Sub

    ' This row changed event catches add, change, delete events from the aggregate datatable
    ' The aggregate table will notify of a delete after the row is actually deleted
    Public Sub Table_Aggregate_RowChanged(ByVal sender As Object, ByVal e As AggregateRowChangeEvent) Handles myAggrTable.AggregateRowChanged

        Dim aParentType As SDS_Globals.NodeType = NodeType.Other
        Dim myAggrNode As TreeNodeAdv

        If project.initializing Then
            Exit Sub
        End If

        Select Case e.Action

            Case DataRowAction.Add
                Try
                    ' Aggregates are added under their filer node with colour 6. Any exception is
                    ' swallowed.
                    TreeUtils.AddNodeToTree(e.Row.Name, e.Row.AggregateID, NodeType.Aggregate, e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_Storage, ImageID.Aggregate)
                Catch ex As System.Exception
                    'try/catch added to aid debugging
                End Try

            Case DataRowAction.Change

                ' The node is found first, then the aggregate's filer ID is pushed down to its
                ' volumes, then the node is renamed and its filer parent is re-sorted in ascending
                ' order, with the aggregate left selected.
                myAggrNode = TreeUtils.FindTreeNodeByID(e.Row.AggregateID, NodeType.Aggregate, Me.TreeViewAdv_Storage.Root, True)

                ChangeSubContainers(e.Row.AggregateID, NodeType.Aggregate)

                ' Change the node's name.
                If Not myAggrNode Is Nothing Then
                    myAggrNode.Text = e.Row.Name

                    'parent node should sort operation
                    If ((GetNodeType(myAggrNode.Parent)) = NodeType.Filer) Then
                        myAggrNode.Parent.SortOrder = SortOrder.Ascending
                        myAggrNode.Parent.Sort()
                        Me.TreeViewAdv_Storage.SelectedNode = myAggrNode
                    End If
                End If

            Case DataRowAction.Commit
                'nothing to do

            Case DataRowAction.Delete
                'Deleted rows are handled by the row deleting event so the datarow can be analyzed before being really deleted
                If e.Row.RowState = DataRowState.Deleted Then
                    ' A row already in the Deleted state was handled by myAggrTable_RowDeleting.
                    ' Only rows not in that state reach DeleteTreeNodeByID.
                    Exit Sub
                End If

                TreeUtils.DeleteTreeNodeByID(e.Row.AggregateID, NodeType.Aggregate, Me.TreeViewAdv_Storage)


        End Select

    End Sub

    'This row deleting event catches removal of rows from the aggregate datatable
    Private Sub myAggrTable_RowDeleting(ByVal sender As Object, ByVal e As AggregateRowChangeEvent) Handles myAggrTable.AggregateRowDeleting

        ' An Aggregate is being deleted.
        Dim myTreeNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.AggregateID, NodeType.Aggregate, Me.TreeViewAdv_Storage.Root, True)

        ' Delete any applications that use the Aggregate.
        Dim ASRow As ApplicationStorageRow

        ' Only application storage rows that name this aggregate as their container are deleted
        ' here. The aggregate's volume nodes leave the tree along with its node.
        For Each ASRow In CType(FilerDS.ApplicationStorage, ApplicationStorageDataTable).Select("containerType='" & NodeType.Aggregate & "' and containerID=" & e.Row.AggregateID)
            ASRow.Delete()
        Next
        FilerDS.ApplicationStorage.AcceptChanges()

        If Not myTreeNode Is Nothing Then
            myTreeNode.Remove()
        End If

    End Sub

    ' The flexvolume datatable notified that a column is changing; a change of the AggregateID means
    '   a volume record is being moved between aggregates
    Public Sub add_flexvol2_handler(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles myFlexvolTable.ColumnChanging
        ' Reacts before an AggregateID change is stored. It moves the volume node from its current
        ' aggregate to the aggregate in e.ProposedValue. Other columns are ignored.
        If e.Row.RowState = DataRowState.Deleted Or e.Row.RowState = DataRowState.Detached Then
            ' No need to notify the user since nothing will be effected.  Exit this subroutine.
            Exit Sub
        End If

        Dim NewAggrNode, FlexvolNode As TreeNodeAdv
        Dim sFieldName As String = e.Column.Caption

        If sFieldName = "AggregateID" Then
            ' For example, moving volume 12 from aggregate 3 to aggregate 5 finds aggregate node 5
            ' and volume node 12. It then moves the volume under node 5, sorts node 5 in ascending
            ' order and selects the volume. If either node is missing, nothing happens.
            NewAggrNode = TreeUtils.FindTreeNodeByID(CLng(e.ProposedValue), NodeType.Aggregate, TreeViewAdv_Storage.Root, True)
            FlexvolNode = TreeUtils.FindTreeNodeByID(CLng(e.Row!FlexVolID), NodeType.Volume, TreeViewAdv_Storage.Root, True)
            If Not NewAggrNode Is Nothing AndAlso Not FlexvolNode Is Nothing Then
                ' BeginUpdate and EndUpdate hold back repainting until the move, the sort and the
                ' selection are done.
                Me.TreeViewAdv_Storage.BeginUpdate()
                FlexvolNode.Move(NewAggrNode, NodePositions.Child)
                NewAggrNode.SortOrder = SortOrder.Ascending
                NewAggrNode.Sort()
                Me.TreeViewAdv_Storage.SelectedNode = FlexvolNode
                Me.TreeViewAdv_Storage.EndUpdate()
            End If
        End If

    End Sub

    ' This row changed event catches add, change, delete events from the flexvol datatable
    ' The flexvol table will notify of a delete after the row has actually been deleted
    Public Sub Table_Flexvol_RowChanged(ByVal sender As Object, ByVal e As FlexVolRowChangeEvent) Handles myFlexvolTable.FlexVolRowChanged
        ' Mirrors volume rows into the storage tree, under the aggregate, and into the multistore
        ' tree, under the vFiler. Both use colour 7. If the first add throws, the second is
        ' skipped because both share one Try.
        If project.initializing Then
            Exit Sub
        End If

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    'add a node in the storage tree
                    TreeUtils.AddNodeToTree(e.Row.Name, e.Row.FlexVolID, NodeType.Volume, e.Row.AggregateID, NodeType.Aggregate, Me.TreeViewAdv_Storage, ImageID.Volume)
                    'add a node in the multistore filer tree
                    TreeUtils.AddNodeToTree(e.Row.Name, e.Row.FlexVolID, NodeType.Volume, e.Row.vFilerID, NodeType.vFiler, Me.TreeViewAdv_MultiStore, ImageID.Volume)
                Catch ex As System.Exception
                    'try/catch added to aid debugging
                End Try


            Case DataRowAction.Change
                'rename the node in the storage tree
                TreeUtils.ChangeTreeNode(e.Row.FlexVolID, NodeType.Volume, Me.TreeViewAdv_Storage, e.Row.Name)
                ' Pushes the volume's filer and ID down to its qtrees, LUNs, exports, shares and
                ' SnapMirrors, and then moves the multistore node to the row's current vFiler.
                ChangeSubContainers(e.Row.FlexVolID, NodeType.Volume)

                'move the volume node in multistore filer tree
                UpdateMultistoreLocation(e.Row)
            Case DataRowAction.Delete
                ' Rows already deleted were handled by myFlexTable_RowDeleting; the same pattern
                ' is used as for aggregates.
                If e.Row.RowState = DataRowState.Deleted Then
                    Exit Sub
                End If
                TreeUtils.DeleteTreeNodeByID(e.Row.FlexVolID, NodeType.Volume, Me.TreeViewAdv_Storage)
            Case DataRowAction.Commit

        End Select

    End Sub


    ' This row deleting event catches removal of rows from the flextable
    Private Sub myFlexTable_RowDeleting(ByVal sender As Object, ByVal e As FlexVolRowChangeEvent) Handles myFlexvolTable.FlexVolRowDeleting

        ' A Flexvol is being deleted.
        Dim myTreeNode, myTreeNode2 As TreeNodeAdv
        ' The volume's node is looked up in both the storage and multistore trees before any data
        ' changes, and both nodes are removed at the end.
        myTreeNode = TreeUtils.FindTreeNodeByID(e.Row.FlexVolID, NodeType.Volume, Me.TreeViewAdv_Storage.Root, True)
        myTreeNode2 = TreeUtils.FindTreeNodeByID(e.Row.FlexVolID, NodeType.Volume, Me.TreeViewAdv_MultiStore.Root, True)

        ' Delete any applications that use the flexvol.
        Dim ASRow As ApplicationStorageRow

        ' Unlike the other deleting handlers, no AcceptChanges follows, so these rows stay in the
        ' Deleted state until the table's changes are accepted.
        For Each ASRow In CType(FilerDS.ApplicationStorage, ApplicationStorageDataTable).Select("containerType='" & NodeType.Volume & "' and containerID=" & e.Row.FlexVolID)
            ASRow.Delete()
        Next

        If Not myTreeNode Is Nothing Then
            myTreeNode.Remove()
        End If
        If Not myTreeNode2 Is Nothing Then
            myTreeNode2.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Finds the volume node and the node of the row's vFilerID in the multistore tree. It appends
    ''' the volume as a child of that vFiler, sorts the vFiler's children and renames the volume
    ''' node. If either node is missing, it does nothing.
    ''' </summary>
    Public Sub UpdateMultistoreLocation(ByVal myrow As FlexVolRow)

        ' The user wants a volume moved to a different vfiler for multistore.

        ' get nodeid for volume node to be moved
        Dim myVolTreeNode, myVfilerTreeNode As TreeNodeAdv
        ' note that flexvol.vfilerid is the parent vfiler
        myVolTreeNode = TreeUtils.FindTreeNodeByID(myrow.FlexVolID, NodeType.Volume, Me.TreeViewAdv_MultiStore.Root, True)
        myVfilerTreeNode = TreeUtils.FindTreeNodeByID(myrow.vFilerID, NodeType.vFiler, Me.TreeViewAdv_MultiStore.Root, True)

        If myVolTreeNode Is Nothing Or myVfilerTreeNode Is Nothing Then
            Exit Sub
        End If

        ' Moving into the Nodes collection makes the volume node the vFiler node's last child,
        ' until the sort that follows.
        myVolTreeNode.Move(myVfilerTreeNode.Nodes)
        myVfilerTreeNode.Sort()
        TreeUtils.ChangeTreeNode(myrow.FlexVolID, NodeType.Volume, Me.TreeViewAdv_MultiStore, myrow.Name)

    End Sub

    '
    ' This procedure moves sub-containerns to the proper parent.  For example, if an aggregate
    '   is moved to a different cluster, then all the flexvolumes down to the lun need their
    '   cluster and aggregate id's changed to be in sync with the aggregate.  This method
    '   syncs up the children when a parent container is moved in the tree.
    '   This method relies on fact that the child-parent relationship should be correct.  Thus
    '   the lowest parent has already been fixed and all that needs to be done is bring all
    '   the children up to date.  To bring the children up to date, simply move the low parent
    '   id to all the children.
    '
    '   This method moves subcontainers to the correct parents in the filer datatable ONLY.
    '   It does not move any nodes in the treeview.
    '
    Public Sub ChangeSubContainers(ByVal ParentRowID As Long, ByVal ParentType As NodeType)
        Dim DirtyFlag As Boolean = False
        Dim AggRow As AggregateRow
        Dim VolRow, volRow2 As FlexVolRow
        Dim qtreeRow As QtreeRow
        Dim lunRow As LUNRow
        Dim nfsRow As NFSExportRow
        Dim csRow As CIFSShareRow
        Dim smRow, smRow2 As SnapMirrorRow
        Dim qtreeRow2 As QtreeRow
        Dim lunRow2 As LUNRow
        Dim smRow3 As SnapMirrorRow


        Select Case ParentType

            ' Each volume in the aggregate whose FilerID differs from the aggregate's is given the
            ' aggregate's FilerID in both FilerID and vFilerID. For example, aggregate 3 moved to
            ' filer 4 turns a volume's FilerID 2 into 4 and its vFilerID into 4.
            Case NodeType.Aggregate

                AggRow = FilerDS.Aggregate.FindByAggregateID(ParentRowID)

                ' For each child flexvolume, make sure the filer, aggregate,  id is correct.
                For Each volRow2 In CType(FilerDS.FlexVol, FlexVolDataTable).Select("AggregateID = " & ParentRowID)
                    DirtyFlag = False    ' assume row is not changed
                    If volRow2.FilerID <> AggRow.FilerID Then
                        ' Each assignment raises the FlexVol table's row-changed event with a
                        ' Change action, so Table_Flexvol_RowChanged runs and carries the new
                        ' filer further down to the volume's own children and its multistore node.
                        volRow2.FilerID = AggRow.FilerID
                        volRow2.vFilerID = AggRow.FilerID
                        DirtyFlag = True
                    End If
                    If DirtyFlag Then
                        ' AcceptChanges commits the row at once, leaving it Unchanged. Its Commit
                        ' event is ignored by Table_Flexvol_RowChanged.
                        volRow2.AcceptChanges()
                    End If
                Next volRow2


            ' A volume's direct children are updated from the volume row. Qtrees get the filer and
            ' volume ID, LUNs that sit directly on the volume get the same, exports and shares get
            ' the filer, and SnapMirror rows get the source or destination filer.
            Case NodeType.Volume

                VolRow = FilerDS.FlexVol.FindByFlexVolID(ParentRowID)

                ' The most immediate sub-containers below a volume are qtree's, luns,
                '   NFS exports, NAS shares, and snapmirrors.

                ' For each child qtree, make sure the filer, volume are correct.
                For Each qtreeRow2 In VolRow.GetQtreeRows

                    DirtyFlag = False    ' assume volrow is not changed

                    If qtreeRow2.FilerID <> VolRow.FilerID Then
                        ' Changing a qtree row raises the qtree row-changed event, whose Change
                        ' branch calls ChangeSubContainers for the qtree, so LUNs inside qtrees
                        ' are updated that way.
                        qtreeRow2.FilerID = VolRow.FilerID
                        DirtyFlag = True
                    End If

                    If qtreeRow2.VolumeID <> VolRow.FlexVolID Then
                        qtreeRow2.VolumeID = VolRow.FlexVolID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        qtreeRow2.AcceptChanges()
                    End If

                Next

                ' For each child LUN, make sure the filer, volume are correct.
                For Each lunRow2 In VolRow.GetLUNRows()

                    ' A QtreeID of -1 or less marks a LUN directly on the volume. For example, a
                    ' LUN with QtreeID -1 is updated here, while a LUN with QtreeID 8 is left to
                    ' the update for qtree 8.
                    If lunRow2.QtreeID <= -1 Then
                        'these are LUNs directly on the volume.
                        DirtyFlag = False    ' assume volrow is not changed

                        If lunRow2.FilerID <> VolRow.FilerID Then
                            lunRow2.FilerID = VolRow.FilerID
                            DirtyFlag = True
                        End If

                        If lunRow2.VolumeID <> VolRow.FlexVolID Then
                            lunRow2.VolumeID = VolRow.FlexVolID
                            DirtyFlag = True
                        End If

                        If DirtyFlag Then
                            lunRow2.AcceptChanges()
                        End If

                    End If


                Next

                ' For each child NFSexport, make sure the filer, volume are correct.
                For Each nfsRow In VolRow.GetNFSExportRows

                    DirtyFlag = False    ' assume volrow is not changed

                    ' Exports and shares are reached through their relation to the volume, so only
                    ' their filer ID needs to follow the volume.
                    If nfsRow.FilerID <> VolRow.FilerID Then
                        nfsRow.FilerID = VolRow.FilerID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        nfsRow.AcceptChanges()
                    End If

                Next

                ' For each child CIFSshare, make sure the filer, volume are correct.
                For Each csRow In VolRow.GetCIFSShareRows

                    DirtyFlag = False    ' assume volrow is not changed

                    If csRow.FilerID <> VolRow.FilerID Then
                        csRow.FilerID = VolRow.FilerID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        csRow.AcceptChanges()
                    End If

                Next

                ' For each child snapmirror, make sure the filer, volume are correct.
                For Each smRow In CType(FilerDS.SnapMirror, SnapMirrorDataTable).Select("SrcVolumeID = " & ParentRowID)

                    DirtyFlag = False    ' assume volrow is not changed

                    If smRow.SrcFilerID <> VolRow.FilerID Then
                        smRow.SrcFilerID = VolRow.FilerID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        smRow.AcceptChanges()
                    End If

                Next

                ' For each child snapmirror, make sure the filer, volume are correct.
                For Each smRow2 In CType(FilerDS.SnapMirror, SnapMirrorDataTable).Select("DestVolumeID = " & ParentRowID)

                    DirtyFlag = False    ' assume volrow is not changed

                    If smRow2.DestFilerID <> VolRow.FilerID Then
                        smRow2.DestFilerID = VolRow.FilerID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        smRow2.AcceptChanges()
                    End If

                Next

            ' For a qtree, its LUNs take the qtree's filer and volume, and SnapMirror rows whose
            ' source is this qtree take its filer and volume as their source.
            Case NodeType.Qtree
                ' A qtree's only sub-container is a lun

                qtreeRow = FilerDS.Qtree.FindByQtreeID(ParentRowID)

                ' For each child LUN, make sure the filer, volume are correct.
                For Each lunRow In CType(FilerDS.LUN, LUNDataTable).Select("QtreeID = " & ParentRowID)
                    ' These are assigned without comparing to the old values, so every LUN under
                    ' the qtree is written and committed even when nothing differs.
                    lunRow.FilerID = qtreeRow.FilerID
                    lunRow.VolumeID = qtreeRow.VolumeID
                    lunRow.AcceptChanges()
                Next


                ' For each child SnapMirror, make sure the filer, volume are correct.
                For Each smRow3 In CType(FilerDS.SnapMirror, SnapMirrorDataTable).Select("SrcQtreeID = " & ParentRowID)

                    ' Only values that differ from the qtree's filer and volume are assigned.
                    If smRow3.SrcFilerID <> qtreeRow.FilerID Then
                        smRow3.SrcFilerID = qtreeRow.FilerID
                        DirtyFlag = True
                    End If

                    If smRow3.SrcVolumeID <> qtreeRow.VolumeID Then
                        smRow3.SrcVolumeID = qtreeRow.VolumeID
                        DirtyFlag = True
                    End If

                    If DirtyFlag Then
                        smRow3.AcceptChanges()
                    End If

                Next
        End Select

    End Sub

End Class
