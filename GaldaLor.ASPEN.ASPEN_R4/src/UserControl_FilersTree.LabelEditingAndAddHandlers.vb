Imports CalreRix.SDS_Globals
Imports CalreRix.SDS_Util
Imports CalreRix.FilerDataSet
Imports CalreRix.ErrorFilerNotFoundException
Imports Syncfusion.Windows.Forms.Tree
Imports CalreRix
Imports Syncfusion.Windows.Forms

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    Private Sub TreeViewAdv1_NodeEditorValidating(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv_Storage.NodeEditorValidating
        ' The edit is closed and label editing is switched off before any check runs, so no new
        ' label edit can start until LabelEdit is set True again.
        TreeViewAdv_Storage.EndEdit(False)
        TreeViewAdv_Storage.LabelEdit = False

        Console.WriteLine("Post: " & e.Label)
        Dim msgResponse As MsgBoxResult = 0
        ' A blank or whitespace-only label is rejected quietly: Cancel keeps the old text and
        ' ContinueEditing False closes the editor without a message.
        If e.Label.Trim.Length = 0 Then
            'cancel edit
            e.ContinueEditing = False
            e.Cancel = True
            Return
        End If
        Select Case GetNodeType(e.Node)
            Case NodeType.CONTROLLER
                If Not ASPEN_Util.IsValidHostName(e.Label) Then
                    ' The style flags combine as 1 Or 4 = 5, which is MsgBoxStyle.RetryCancel, and
                    ' 16 Or 32 = 48, which is the exclamation icon, so the user chooses between
                    ' Retry and Cancel.
                    msgResponse = MsgBox("Invalid Controller name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Invalid name")
                    e.Cancel = True
                    ' Retry reopens the editor for another attempt, and Cancel ends editing. In
                    ' both cases e.Cancel has already restored the old label.
                    If msgResponse = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                    Return
                End If
                ' Single quotes are doubled so the label is a valid DataTable filter literal, for
                ' example O'Neil becomes 'O''Neil'. A match on this node's own FilerId means the
                ' name did not change, so the edit is dropped without a message.
                If FilerDS.Filer.Select("Hostname = '" & e.Label.Replace("'", "''") & "' AND FilerId = " & GetNodeID(e.Node)).Length > 0 Then
                    'no edit - already exists!
                    e.ContinueEditing = False
                    e.Cancel = True
                ElseIf FilerDS.Filer.Select("Hostname = '" & e.Label.Replace("'", "''") & "'").Length > 0 Then
                    'duplicate filer name
                    e.Cancel = True
                    ' This branch is reached only when a different filer already has this
                    ' hostname. The search covers every filer in the data set, not only the filers
                    ' in the same cluster.
                    msgResponse = MsgBox("Duplicate filer name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Duplicate name")
                    If msgResponse = MsgBoxResult.Retry Then
                        'continue in edit mode
                        e.ContinueEditing = True
                    Else
                        'terminate edit mode (reverts back to old name)
                        e.ContinueEditing = False
                    End If
                Else
                    ' Only a name that passed both checks gets here. Rows flagged ExistingObject
                    ' cannot be renamed, so the edit is cancelled without a message.
                    Dim row As FilerRow = FilerDS.Filer.FindByFilerID(GetNodeID(e.Node))
                    If row.ExistingObject Then
                        e.ContinueEditing = False
                        e.Cancel = True
                    Else
                        ' Setting the column raises FilerRowChanged with Change, and
                        ' add_filer_handler uses that to relabel the controller in all three trees
                        ' and rebuild the cluster name. AcceptChanges then marks the row
                        ' Unchanged, and the Commit action it raises is ignored there.
                        row.Hostname = e.Label
                        row.AcceptChanges()
                        Dim args As New ShowControllerEventArgs(CLng(row.FilerID))
                        RaiseEvent ShowController(Me, args)
                    End If
                End If

            ' Aggregate names must pass the format check and be unique among the aggregates of the
            ' owning filer.
            Case NodeType.AGGREGATE
                If Not ASPEN_Util.IsValidAggrVolName(e.Label) Then
                    msgResponse = MsgBox("Invalid Aggregate name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Invalid name")
                    e.Cancel = True
                    If msgResponse = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                Else
                    ' Unlike the controller branch, the ExistingObject test comes before the
                    ' unchanged-name test, so an existing aggregate is refused even when its name
                    ' is unchanged.
                    Dim row As AggregateRow = FilerDS.Aggregate.FindByAggregateID(GetNodeID(e.Node))
                    If row.ExistingObject Then
                        e.ContinueEditing = False
                        e.Cancel = True
                    ElseIf FilerDS.Aggregate.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID & " AND AggregateId = " & GetNodeID(e.Node)).Length > 0 Then
                        'no edit - already exists!
                        e.ContinueEditing = False
                        e.Cancel = True

                    Else
                        ' Uniqueness is scoped to FilerID. For example, aggr1 on filer 3 blocks
                        ' another aggr1 on filer 3 but allows one on filer 4.
                        If FilerDS.Aggregate.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID).Length > 0 Then
                            'duplicate aggr name
                            msgResponse = MsgBox("Duplicate aggregate name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Duplicate name")
                            e.Cancel = True
                            If msgResponse = MsgBoxResult.Retry Then
                                e.ContinueEditing = True
                            Else
                                e.ContinueEditing = False
                            End If
                        Else
                            'legal name
                            row.Name = e.Label
                            row.AcceptChanges()
                            Dim args As New ShowAggrEventArgs(row.AggregateID)
                            RaiseEvent ShowAggr(Me, args)
                        End If
                    End If
                End If


            ' Volumes follow the same per-filer rules as aggregates, with the same Retry or Cancel
            ' prompt for a name that fails the format check.
            Case NodeType.FLEXVOL
                If Not ASPEN_Util.IsValidAggrVolName(e.Label) Then
                    msgResponse = MsgBox("Invalid volume name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Invalid name")
                    e.Cancel = True
                    If msgResponse = MsgBoxResult.Retry Then
                        e.ContinueEditing = True
                    Else
                        e.ContinueEditing = False
                    End If
                Else
                    Dim row As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(GetNodeID(e.Node))
                    If row.ExistingObject Then
                        e.ContinueEditing = False
                        e.Cancel = True
                    ElseIf FilerDS.FlexVol.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID & " AND FlexVolId = " & GetNodeID(e.Node)).Length > 0 Then
                        'no edit - already exists!
                        e.ContinueEditing = False
                        e.Cancel = True
                    Else
                        ' The search is limited to FlexVol rows of the same filer, and the row
                        ' being edited was already excluded by the unchanged-name test above.
                        If FilerDS.FlexVol.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID).Length > 0 Then
                            'duplicate vol name
                            msgResponse = MsgBox("Duplicate volume name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Duplicate name")
                            e.Cancel = True
                            If msgResponse = MsgBoxResult.Retry Then
                                e.ContinueEditing = True
                            Else
                                e.ContinueEditing = False
                            End If
                        Else
                            'legal name
                            row.Name = e.Label
                            row.AcceptChanges()
                            Dim args As New ShowFlexvolEventArgs(row.FlexVolID)
                            RaiseEvent ShowFlexVol(Me, args)
                        End If
                    End If
                End If
            ' LUN labels get no format check. Only the ExistingObject flag, the unchanged-name
            ' test and the duplicate search decide the result.
            Case NodeType.LUN
                Dim row As LUNRow = FilerDS.LUN.FindByLUNID(GetNodeID(e.Node))
                If row.ExistingObject Then
                    e.ContinueEditing = False
                    e.Cancel = True
                ElseIf FilerDS.LUN.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID & " AND LUNId = " & GetNodeID(e.Node)).Length > 0 Then
                    'no edit - already exists!
                    e.ContinueEditing = False
                    e.Cancel = True
                Else
                    ' The duplicate search here reads the LUN table for the same volume and qtree.
                    ' Both answers restore the old label, and Retry reopens the editor.
                    If FilerDS.LUN.Select("Name = '" & e.Label.Replace("'", "''") & "' AND VolumeID = " & row.VolumeID & " AND QtreeID = " & row.QtreeID).Length > 0 Then
                        'duplicate lun name
                        msgResponse = MsgBox("Duplicate LUN name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Duplicate name")
                        'cancel edit
                        e.Cancel = True
                        If msgResponse = MsgBoxResult.Retry Then
                            e.ContinueEditing = True
                        Else
                            e.ContinueEditing = False
                        End If
                    Else
                        'legal name
                        row.Name = e.Label
                        row.AcceptChanges()
                        Dim args As New ShowLUNEventArgs(row.LUNID)
                        RaiseEvent ShowLUN(Me, args)
                    End If
                End If
            ' The qtree branch repeats the LUN logic, with the duplicate search on the Qtree
            ' table for the same volume. A successful rename also updates any replication
            ' relationship that uses this qtree as its destination.
            Case NodeType.QTREE
                'same routine as LUN :-(
                Dim row As QtreeRow = FilerDS.Qtree.FindByQtreeID(GetNodeID(e.Node))
                If row.ExistingObject Then
                    'cancel edit
                    e.ContinueEditing = False
                    e.Cancel = True
                ElseIf FilerDS.Qtree.Select("Name = '" & e.Label.Replace("'", "''") & "' AND FilerID = " & row.FilerID & " AND QTreeId = " & GetNodeID(e.Node)).Length > 0 Then
                    'no edit - already exists!
                    e.ContinueEditing = False
                    e.Cancel = True
                Else
                    If FilerDS.Qtree.Select("Name = '" & e.Label.Replace("'", "''") & "' AND VolumeID = " & row.VolumeID).Length > 0 Then
                        'duplicate qtree name
                        msgResponse = MsgBox("Duplicate qtree name", vbOKCancel Or vbYesNo Or vbCritical Or vbQuestion, "Duplicate name")
                        'cancel edit
                        e.Cancel = True
                        If msgResponse = MsgBoxResult.Retry Then
                            e.ContinueEditing = True
                        Else
                            e.ContinueEditing = False
                        End If
                    Else
                        'legal name
                        row.Name = e.Label
                        row.AcceptChanges()

                        '##############SM start
                        If Not row.IsSnapMirrorIdNull AndAlso row.SnapMirrorId > -1 Then

                        ' The destination qtree name stored for the SnapMirror or SnapVault
                        ' relationship is updated through helper. A null ID, or one of -1 or lower,
                        ' skips the update.
                        helper.UpdateSnapMirrorDestQtreeName(row.SnapMirrorId, row.Name)

                        End If

                        If Not row.IsSnapVaultIdNull AndAlso row.SnapVaultId > -1 Then
                        helper.UpdateSnapVaultDestQtreeName(row.SnapVaultId, row.Name)

                        End If
                        '#######################


                        Dim args As New ShowQtreeEventArgs(row.QtreeID)
                        ' The event is raised only after the row and its relationships carry the
                        ' new name, so listeners read the updated data.
                        RaiseEvent ShowQtree(Me, args)
                    End If
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Cluster nodes reject every string here, so their labels cannot be edited in the tree. The
    ''' other listed types fall through with nothing done.
    ''' </summary>
    Private Sub TreeViewAdv1_NodeEditorValidateString(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv_Storage.NodeEditorValidateString
        Select Case GetNodeType(e.Node)
            Case NodeType.CONTROLLER
            Case NodeType.CLUSTER
                e.Cancel = True
            Case NodeType.AGGREGATE
            Case NodeType.FLEXVOL

        End Select

    End Sub

    ''' <summary>
    ''' One handler serves expand and collapse in all three trees. Clicking on a node's text then
    ''' selects or edits the node instead of toggling it.
    ''' </summary>
    Private Sub treeViewAdv_BeforeExpand(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeViewAdvCancelableNodeEventArgs) Handles TreeViewAdv_MultiStore.BeforeExpand, TreeViewAdv_Network.BeforeExpand, TreeViewAdv_Storage.BeforeExpand, TreeViewAdv_Storage.BeforeCollapse, TreeViewAdv_Network.BeforeCollapse, TreeViewAdv_MultiStore.BeforeCollapse

        'determine if the mouse pointer is within the text bounds of the label
        'if so then cancel the expand/collapse event and allow the events to process accordingly
        Dim treeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
        ' Control.MousePosition is in screen coordinates, so it is converted to the tree's client
        ' coordinates before the hit test and the bounds check.
        Dim localPointer As Point = treeView.PointToClient(Control.MousePosition)
        Dim nodeAdv As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeView.GetNodeAtPoint(localPointer, True)

        If Not nodeAdv Is Nothing Then
            Dim rectangle As Rectangle = nodeAdv.TextBounds
            ' Only a click inside the label text cancels the toggle. A click on the plus sign or
            ' on the empty row area still expands or collapses normally.
            If rectangle.Contains(localPointer) Then
                e.Cancel = True
                Return
            End If
        End If

    End Sub


    ''' <summary>
    ''' Setup happens on Load: a fresh tooltip with a 250 ms delay, and one shared image list for
    ''' both sides of every tree.
    ''' </summary>
    Private Sub UserControl_FilersTree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip1 = New ToolTip()
        ToolTip1.InitialDelay = 250
        ToolTip1.ReshowDelay = 0

        ' Image indices passed to AddNodeToTree, such as 0 for clusters, 1 or 34 for controllers
        ' and 8 for LUNs, all refer to this one list.
        TreeViewAdv_Storage.LeftImageList = ImageList1
        TreeViewAdv_Storage.RightImageList = ImageList1
        TreeViewAdv_Network.LeftImageList = ImageList1
        TreeViewAdv_Network.RightImageList = ImageList1
        TreeViewAdv_MultiStore.LeftImageList = ImageList1
        TreeViewAdv_MultiStore.RightImageList = ImageList1

        TreeViewAdv_Storage.AutoScrolling = ScrollBars.Both
        TreeViewAdv_Network.AutoScrolling = ScrollBars.Both
        TreeViewAdv_MultiStore.AutoScrolling = ScrollBars.Both

    End Sub

    ''' <summary>
    ''' Cluster rows are mirrored in all three trees: a rename relabels the node, an add creates a
    ''' root-level node, and a delete removes it everywhere.
    ''' </summary>
    Public Sub add_storagesystem_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowChanged

        Dim node As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim DoMenus As Boolean = True
        If project.initializing Then DoMenus = False

        Select Case e.Action
            Case DataRowAction.Change
                ' If the cluster node is missing from the storage or network tree, the handler
                ' shows a message and exits, so the trees after it are not relabelled.
                node = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_Storage.Root, True)
                If node Is Nothing Then
                    MsgBox("can't find cluster id")
                    Exit Sub
                Else
                    node.Text = e.Row.ClusterName

                End If

                node = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_Network.Root, True)
                If node Is Nothing Then
                    MsgBox("can't find cluster id")
                    Exit Sub
                Else
                    node.Text = e.Row.ClusterName

                End If

                node = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_MultiStore.Root, True)
                If node Is Nothing Then
                    MsgBox("can't find cluster id")
                Else
                    node.Text = e.Row.ClusterName
                End If

            Case DataRowAction.Commit

            Case DataRowAction.Add
                Try
                    ' A parent ID and parent type of -1 put the node at the top level with image
                    ' 0. Any exception is swallowed, so a failure in one tree leaves the later
                    ' trees without the node.
                    TreeUtils.AddNodeToTree(e.Row.ClusterName, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, -1, -1, TreeViewAdv_Storage, 0, DoMenus)

                    TreeUtils.AddNodeToTree(e.Row.ClusterName, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, -1, -1, TreeViewAdv_MultiStore, 0, DoMenus)

                    TreeUtils.AddNodeToTree(e.Row.ClusterName, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, -1, -1, TreeViewAdv_Network, 0, DoMenus)

                Catch ex As Exception

                End Try

            ' The node is removed from all three trees, which also drops the controller nodes
            ' beneath it.
            Case DataRowAction.Delete
                TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_Storage)
                TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_MultiStore)
                TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, NodeType.CLUSTER, TreeViewAdv_Network)

        End Select
    End Sub

    ''' <summary>
    ''' Controller rows are added to all three trees under their cluster and relabelled on rename.
    ''' On delete, the node is removed from the storage tree only.
    ''' </summary>
    Public Sub add_filer_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowChanged
        Dim filerImage As Int32 = ImageID.FilerType
        Dim DoMenus As Boolean = True
        If project.initializing Then DoMenus = False

        Console.WriteLine("add_filer_handler")
        Select Case e.Action
            Case DataRowAction.Add
                Try
                    ' Image index 1 is the default, and 34 is used only when the model string is
                    ' exactly FAS2020.
                    If e.Row.Model = "FAS2020" Then filerImage = ImageID.FAS2020
                    ' During initialization no controller node is added at all, so DoMenus is
                    ' always True inside this block.
                    If Not project.initializing Then

                        TreeUtils.AddNodeToTree(e.Row.Hostname, CType(e.Row.FilerID, Long), NodeType.CONTROLLER, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, TreeViewAdv_Storage, filerImage, DoMenus)
                        TreeUtils.AddNodeToTree(e.Row.Hostname, CType(e.Row.FilerID, Long), NodeType.CONTROLLER, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, TreeViewAdv_Network, filerImage, DoMenus)

                        TreeUtils.AddNodeToTree(e.Row.Hostname, CType(e.Row.FilerID, Long), NodeType.CONTROLLER, CType(e.Row.ClusterID, Long), NodeType.CLUSTER, TreeViewAdv_MultiStore, filerImage, DoMenus)

                    End If
                Catch ex As Exception
                End Try

            Case DataRowAction.Change

                Dim storage, multistore, network As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

                storage = TreeUtils.FindTreeNodeByID(CType(e.Row.FilerID, Long), NodeType.CONTROLLER, TreeViewAdv_Storage.Root, True)

                network = TreeUtils.FindTreeNodeByID(CType(e.Row.FilerID, Long), NodeType.CONTROLLER, TreeViewAdv_Network.Root, True)

                multistore = TreeUtils.FindTreeNodeByID(CType(e.Row.FilerID, Long), NodeType.CONTROLLER, TreeViewAdv_MultiStore.Root, True)


                ' Only the storage node's type is checked. Each tree's node is then relabelled
                ' only if its own ID matches the row's FilerID.
                If GetNodeType(storage) = NodeType.CONTROLLER Then
                    If GetNodeID(storage) = e.Row.FilerID Then storage.Text = e.Row.Hostname
                    If GetNodeID(network) = e.Row.FilerID Then network.Text = e.Row.Hostname

                    If GetNodeID(multistore) = e.Row.FilerID Then multistore.Text = e.Row.Hostname

                    ' The cluster name is rebuilt from the cluster ID through helper after a filer
                    ' change. Assigning ClusterName raises StorageSystemRowChanged, which relabels
                    ' the cluster node in the three trees.
                    Dim clusterRow As StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(e.Row.ClusterID)
                    clusterRow.ClusterName = helper.CreateClusterNamefromClusterID(clusterRow.ClusterID)
                End If

            Case DataRowAction.Delete
                ' The fields of a row in the Deleted state cannot be read, so the handler stops
                ' here. The node was already removed by delete_filer_handler while the row was
                ' still readable.
                If e.Row.RowState = DataRowState.Deleted Then Return
                TreeUtils.DeleteTreeNodeByID(CType(e.Row.FilerID, Long), NodeType.CONTROLLER, TreeViewAdv_Storage)
            Case DataRowAction.Commit
        End Select

    End Sub

    ''' <summary>
    ''' FilerRowDeleting fires before the row becomes Deleted, so FilerID can still be read. Only
    ''' the storage tree node is removed.
    ''' </summary>
    Public Sub delete_filer_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.FilerRowChangeEvent) Handles myFilerTable.FilerRowDeleting
        TreeUtils.DeleteTreeNodeByID(CType(e.Row.FilerID, Long), NodeType.CONTROLLER, TreeViewAdv_Storage)
    End Sub

    ''' <summary>
    ''' LUN nodes exist only in the storage tree, and the whole handler is skipped during
    ''' initialization.
    ''' </summary>
    Public Sub add_lun_handler(ByVal sender As Object, ByVal e As CalreRix.FilerDataSet.LUNRowChangeEvent) Handles myLUNTable.LUNRowChanged
        Console.WriteLine("add_lun_handler")
        If project.initializing Then Return
        Select Case e.Action
            Case DataRowAction.Add
                Try
                    ' The parent is the qtree when QtreeID is 0 or more, and the volume otherwise.
                    ' IIf evaluates both arguments. For example, QtreeID -1 with VolumeID 7 places
                    ' the LUN under FlexVol 7.
                    TreeUtils.AddNodeToTree(e.Row.Name, CType(e.Row.LUNID, Long), NodeType.LUN, CType(IIf(e.Row.QtreeID < 0, e.Row.VolumeID, e.Row.QtreeID), Long), CType(IIf(e.Row.QtreeID < 0, NodeType.FLEXVOL, NodeType.QTREE), SDS_Globals.NodeType), TreeViewAdv_Storage, ImageID.LUN, True)
                Catch ex As Exception
                    ' Recovery is offered only when the LUN was meant to sit in a qtree and the
                    ' add failed. Other failures are reported and leave no node.
                    If (e.Row.QtreeID >= 0) Then
                        Dim response As System.Windows.Forms.DialogResult = MsgBox("Found orphaned LUN that was supposed to be in a Qtree.  Do you want to place this LUN (" & e.Row.Name & ") in the volume (" & e.Row.FlexVolRow.Name & ")?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Orphaned LUN on " & e.Row.FilerRow.Hostname)
                        If response = System.Windows.Forms.DialogResult.Yes Then
                            TreeUtils.AddNodeToTree(e.Row.Name, CType(e.Row.LUNID, Long), NodeType.LUN, CType(e.Row.VolumeID, Long), NodeType.FLEXVOL, TreeViewAdv_Storage, ImageID.LUN, True)
                            ' Yes places the LUN under its volume, records QtreeID -1 so the data
                            ' matches the tree, and commits the row.
                            e.Row.QtreeID = -1
                            e.Row.AcceptChanges()
                        ElseIf response = System.Windows.Forms.DialogResult.No Then
                            ' No removes the LUN row and commits the deletion on the whole LUN
                            ' table.
                            e.Row.Delete()
                            FilerDS.LUN.AcceptChanges()

                        End If
                    Else
                        MsgBox("Unable to add LUN (" & e.Row.Name & ") to the tree: " & ex.Message, MsgBoxStyle.Critical, "LUN not shown")
                    End If
                End Try
            Case DataRowAction.Change
                ' Volume sizes are recalculated before the node is touched, because a LUN change
                ' can alter the space used in its volume.
                helper.RecalcVolumeSizes(e.Row.VolumeID)
                Dim vmNode, oldparent, newParent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
                vmNode = TreeUtils.FindTreeNodeByID(e.Row.LUNID, NodeType.LUN, TreeViewAdv_Storage.Root, True)
                If vmNode Is Nothing Then Return
                oldparent = vmNode.Parent
                If Not vmNode Is Nothing AndAlso vmNode.Text <> e.Row.Name Then vmNode.Text = e.Row.Name
                ' The node is moved only when the parent's type or ID no longer matches the row.
                ' For example, LUN 12 under qtree 5 whose row now has QtreeID -1 and VolumeID 7 is
                ' moved under FlexVol 7.
                If e.Row.QtreeID >= 0 Then
                    If GetNodeType(oldparent) <> NodeType.QTREE OrElse (e.Row.QtreeID <> GetNodeID(oldparent)) Then
                        newParent = TreeUtils.FindTreeNodeByID(e.Row.QtreeID, NodeType.QTREE, TreeViewAdv_Storage.Root, True)
                        TreeUtils.MoveNode(vmNode, newParent)
                    End If
                Else
                    If GetNodeType(oldparent) <> NodeType.FLEXVOL OrElse (e.Row.VolumeID <> GetNodeID(oldparent)) Then
                        newParent = TreeUtils.FindTreeNodeByID(e.Row.VolumeID, NodeType.FLEXVOL, TreeViewAdv_Storage.Root, True)
                        TreeUtils.MoveNode(vmNode, newParent)
                    End If
                End If
            Case DataRowAction.Delete
            Case DataRowAction.Commit
        End Select
    End Sub
End Class
