#Region "Imports"
Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.NASAW_Utils
Imports CalreRix.TreeUtils
Imports CalreRix.NodePositions
Imports NodeAttributes = CalreRix.TreeUtils
Imports CalreRix.FilerData
Imports CalreRix.SDS_PostProc
Imports CalreRix.NodeImages
Imports CalreRix.SynergyDataManager
Imports Syncfusion.Windows.Forms


Imports GaldaLor.ASPEN.ASPEN_R4.VISIO_Utils
Imports System.Windows.Forms.Form
Imports System.Data.DataRelation
Imports System.Data.OleDb
#End Region

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

#Region "Events for SDS Module communication"

#End Region

#Region "Updates and validation of filerDS"
    ''' <summary>
    ''' Runs while the row is still readable, so its ClusterID can be used to find the matching
    ''' storage-system node. The node is searched for and removed in all three trees, because a
    ''' storage system appears in each of them. Any tree that has no such node is skipped.
    ''' </summary>
    Private Sub myStorageSystemTable_StorageSystemRowDeleting(sender As Object, e As FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowDeleting
        Dim tNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tNode = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.STORAGESYSTEM, TreeViewAdv_Network.Root, True)
        If Not tNode Is Nothing Then
            tNode.Remove()
        End If
        tNode = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.STORAGESYSTEM, Me.TreeViewAdv_MultiStore.Root, True)
        If Not tNode Is Nothing Then
            tNode.Remove()
        End If
        tNode = TreeUtils.FindTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.STORAGESYSTEM, Me.TreeViewAdv_Storage.Root, True)
        If Not tNode Is Nothing Then
            tNode.Remove()
        End If
    End Sub

    ''' <summary>
    ''' Interface rows of different kinds share one table. The row's own InterfaceType is therefore
    ''' passed as the node type, so the search matches whichever kind of node (for example a VLAN)
    ''' the row was shown as.
    ''' </summary>
    Private Sub myNetworkTable_NetworkInterfaceRowDeleting(sender As Object, e As FilerDataSet.NetworkInterfaceRowChangeEvent) Handles myNetworkTable.NetworkInterfaceRowDeleting
        Dim tNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tNode = TreeUtils.FindTreeNodeByID(e.Row.IfaceID, e.Row.InterfaceType, TreeViewAdv_Network.Root, True)
        If Not tNode Is Nothing Then
            tNode.Remove()
        End If
    End Sub

    ''' <summary>
    ''' The VIF's ID is handed to helper.UpdateVIFidOnDelete before the tree node goes away. Rows
    ''' that pointed at this VIF can then be updated while the deleting row is still readable.
    ''' </summary>
    Private Sub myVIFTable_VIFRowDeleting(sender As Object, e As FilerDataSet.VIFRowChangeEvent) Handles myVIFTable.VIFRowDeleting
        Dim tNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim nodeID As Int64
        tNode = TreeUtils.FindTreeNodeByID(e.Row.VIF_ID, SDS_Globals.NodeType.VIF, TreeViewAdv_Network.Root, True)
        If Not tNode Is Nothing Then
            nodeID = NodeAttributes.GetNodeID(tNode)
            helper.UpdateVIFidOnDelete(nodeID)
            If Not tNode Is Nothing Then
                tNode.Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves every LUN under the given qtree to a new volume and filer. AcceptChanges is called on
    ''' each row, so the moved LUNs are committed at once rather than left pending. A qtree with no
    ''' LUNs leaves the table unchanged.
    ''' </summary>
    Public Sub AdjustSubContainersOfQtree(ByVal QtreeID As Int64, ByVal VolumeID As Int64, ByVal FilerID As Int64)
        Dim lunRow As FilerDataSet.LUNRow
        ' The filter is built by joining strings. Because QtreeID is an Int64, it always renders
        ' as a plain number, for example "QtreeID = 42".
        For Each lunRow In FilerDS.LUN.Select("QtreeID = " & QtreeID)
            lunRow.FilerID = FilerID
            lunRow.VolumeID = VolumeID
            lunRow.AcceptChanges()
        Next

    End Sub

#End Region

#Region "ContextMenu Actions"

    ''' <summary>
    ''' Storage systems cannot be renamed from here. For any other type, label editing is turned on
    ''' and then started on the selected node. Nothing happens when no node is selected.
    ''' </summary>
    Public Sub RenameNodeHandler(sender As Object, e As System.EventArgs)
        Dim mySelectedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode

        If mySelectedNode Is Nothing Then
            Exit Sub
        End If
        Select Case NodeAttributes.GetNodeType(mySelectedNode)
            Case SDS_Globals.NodeType.STORAGESYSTEM
                Exit Sub

            Case Else
                Console.WriteLine("Pre: " & mySelectedNode.Text)

                ' LabelEdit is switched on only at this point, so labels can be edited only
                ' through this menu path and not by clicking.
                TreeViewAdv_Storage.LabelEdit = True
                TreeViewAdv_Storage.BeginEdit(mySelectedNode)

        End Select
    End Sub

    ''' <summary>
    ''' Deletes every aggregate of the selected controller in one batch, after a Yes/No
    ''' confirmation. The method returns early if the node is a non-controller or is being
    ''' label-edited.
    ''' </summary>
    Public Sub DeleteAllAggregatesHandler(sender As Object, e As System.EventArgs)
        Dim myResult As System.Windows.Forms.DialogResult
        Dim mySelectedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_Storage.SelectedNode

        If (mySelectedNode.IsEditing) Then Exit Sub

        If NodeAttributes.GetNodeType(mySelectedNode) <> SDS_Globals.NodeType.FILER Then
            Exit Sub
        End If

        ' See if they're sure:
        myResult = MessageBox.Show("Are you sure you want to delete Aggregate(s)? When you delete, all sub-containers will also be deleted if there is any. ", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        If myResult = Windows.Forms.DialogResult.Yes Then
            Dim myNodeIDs As New Collections.Generic.Dictionary(Of Syncfusion.Windows.Forms.Tools.TreeNodeAdv, Int32)
            ' project.initializing is held True for the whole batch and set back to False before
            ' Updated is raised, so listeners see the finished state.
            project.initializing = True
            Dim StatusBarpanel As Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel = Nothing

            ' Delete all aggregates of this filer:
            Dim aggr As FilerDataSet.AggregateRow
            ' The controller's row is found by the node ID. Its child aggregate rows are then
            ' walked.
            For Each aggr In FilerDS.Filer.FindByFilerID(NodeAttributes.GetNodeID(mySelectedNode)).GetAggregateRows
                If Not Me.Parent Is Nothing Then
                    ' The status panel is reached by going exactly eight Parent levels up and then
                    ' by control name. This only works while the control sits at that depth in the
                    ' host form. A missing ancestor at any level would make the chain fail.
                    StatusBarpanel = CType(Parent.Parent.Parent.Parent.Parent.Parent.Parent.Parent.Controls("StatusBarExt1").Controls("StatusBar_Status"), Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel)
                    If Not StatusBarpanel Is Nothing Then
                        StatusBarpanel.Text = "Deleting " & aggr.Name & "........"
                        CType(StatusBarpanel, System.Windows.Forms.Control).Visible = True
                        CType(StatusBarpanel, System.Windows.Forms.Control).Refresh()
                    End If
                End If
                aggr.Delete()
            Next
            ' AcceptChanges commits the deleted aggregate rows, so they leave the table instead of
            ' staying in the Deleted state.
            FilerDS.Aggregate.AcceptChanges()
            If Not StatusBarpanel Is Nothing Then
                StatusBarpanel.Text = "Aggregate(s) is deleted!"

                CType(StatusBarpanel, System.Windows.Forms.Control).Refresh()
            End If

            FilerDS.AcceptChanges()
            project.initializing = False
            RaiseEvent Updated(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Deletes every selected node of the storage tree, except controllers, after one confirmation.
    ''' Each node's row is removed by type, then the node itself, with progress shown in the host's
    ''' status bar. Finally, all changes are committed and Updated is raised.
    ''' </summary>
    Public Sub DeleteNodeHandler(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim myNodeString As String
        Dim myResult As System.Windows.Forms.DialogResult
        Dim mySelectedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_Storage.SelectedNode

        If (mySelectedNode.IsEditing) Then Exit Sub
        If NodeAttributes.GetNodeType(mySelectedNode) = SDS_Globals.NodeType.FILER Then
            Exit Sub
        End If


        ' See if they're sure:
        myResult = MessageBox.Show("Are you sure you want to delete " & NodeAttributes.GetNodeString(mySelectedNode) & "(s)? When you delete, all sub-containers will also be deleted if there is any. ", "Delete Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        If myResult = Windows.Forms.DialogResult.Yes Then
            ' Node IDs are copied out of SelectedNodes first. The selection is then not iterated
            ' while nodes are being removed from the tree.
            Dim myNodeIDs As New Collections.Generic.Dictionary(Of Syncfusion.Windows.Forms.Tools.TreeNodeAdv, Int32)
            For Each tN In TreeViewAdv_Storage.SelectedNodes
                myNodeIDs.Add(tN, NodeAttributes.GetNodeID(tN))
            Next
            project.initializing = True
            For Each tN In myNodeIDs.Keys
                ' Built before the row is deleted, so the status text can still show the type and
                ' name, for example "Aggregate aggr1".
                myNodeString = NodeAttributes.GetNodeString(tN) & " " & tN.Text
                Dim StatusBarpanel As Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel = Nothing
                If Not Me.Parent Is Nothing Then
                    StatusBarpanel = CType(Parent.Parent.Parent.Parent.Parent.Parent.Parent.Parent.Controls("StatusBarExt1").Controls("StatusBar_Status"), Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel)
                    If Not StatusBarpanel Is Nothing Then
                        StatusBarpanel.Text = "Deleting " & myNodeString & "........"
                        CType(StatusBarpanel, System.Windows.Forms.Control).Visible = True
                        CType(StatusBarpanel, System.Windows.Forms.Control).Refresh()
                    End If
                End If
                Select Case NodeAttributes.GetNodeType(tN)
                    ' Disk shelf rows are deleted before their storage system. Deleting the
                    ' storage-system row also raises StorageSystemRowDeleting, which removes its
                    ' nodes from all three trees.
                    Case SDS_Globals.NodeType.STORAGESYSTEM 'Storage system delete
                        Dim Str As FilerDataSet.StorageSystemRow
                        Dim disk As FilerDataSet.DiskShelfRow
                        Str = FilerDS.StorageSystem.FindByClusterID(NodeAttributes.GetNodeID(tN))
                        For Each disk In Str.GetDiskShelfRows
                            disk.Delete()
                        Next
                        Str.Delete()

                    ' Only the aggregate row is deleted explicitly here. The confirmation text
                    ' says that sub-containers go with it.
                    Case SDS_Globals.NodeType.AGGR 'aggregate instance delete
                        Dim aggr As FilerDataSet.AggregateRow
                        aggr = FilerDS.Aggregate.FindByAggregateID(NodeAttributes.GetNodeID(tN))
                        aggr.Delete()

                    Case SDS_Globals.NodeType.FLEXVOL 'flexvol instance delete
                        Dim vol As FilerDataSet.FlexVolRow
                        vol = FilerDS.FlexVol.FindByFlexVolID(NodeAttributes.GetNodeID(tN))
                        vol.Delete()

                    ' VolumeID is read before Delete, because a deleted DataRow's current values
                    ' can no longer be read. The volume's sizes are then recalculated without the
                    ' LUN.
                    Case SDS_Globals.NodeType.LUN 'LUN instance delete
                        Dim lun As FilerDataSet.LUNRow
                        lun = FilerDS.LUN.FindByLUNID(NodeAttributes.GetNodeID(tN))
                        Dim VolumeID As Int64 = lun.VolumeID
                        lun.Delete()
                        helper.RecalcVolumeSizes(VolumeID)

                    ' As with LUNs, VolumeID is taken before the delete so the parent volume can
                    ' be resized afterwards.
                    Case SDS_Globals.NodeType.QTREE 'Qtree instance delete
                        Dim qtree As FilerDataSet.QtreeRow
                        qtree = FilerDS.Qtree.FindByQtreeID(NodeAttributes.GetNodeID(tN))
                        Dim VolumeID As Int64 = qtree.VolumeID
                        qtree.Delete()
                        helper.RecalcVolumeSizes(VolumeID)

                End Select
                ' Removes the node from the storage tree's top-level Nodes collection.
                TreeViewAdv_Storage.Nodes.Remove(tN)

                If Not StatusBarpanel Is Nothing Then
                    StatusBarpanel.Text = myNodeString & " is deleted!"
                    CType(StatusBarpanel, System.Windows.Forms.Control).Refresh()
                End If
            Next

            ' AcceptChanges commits every deletion in the batch. project.initializing is then
            ' cleared so Updated is raised with the flag reset.
            FilerDS.AcceptChanges()
            project.initializing = False
            RaiseEvent Updated(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Expands the selected node and all of its descendants. BeginUpdate and EndUpdate keep the
    ''' tree from repainting after each individual expansion.
    ''' </summary>
    Public Sub StorageExpandAllBelow(sender As Object, e As System.EventArgs)
        Dim aNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_Storage.SelectedNode
        TreeViewAdv_Storage.BeginUpdate()
        tN.Expand()
        For Each aNode In tN.Nodes
            StorageExpandSubNode(aNode)
        Next
        TreeViewAdv_Storage.EndUpdate()

    End Sub

    ''' <summary>
    ''' CollapseAll works on the selected node's subtree only. Nodes above it keep their state.
    ''' </summary>
    Public Sub StorageCollapseAllBelow(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_Storage.SelectedNode
        tN.CollapseAll()
    End Sub

    ''' <summary>
    ''' Depth-first recursion: each node is expanded before its children, so every level of the
    ''' subtree ends up open.
    ''' </summary>
    Public Sub StorageExpandSubNode(tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim aNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        tn.Expand()
        If tn.HasChildren Then
            For Each aNode In tn.Nodes
                StorageExpandSubNode(aNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds a VLAN interface under the selected network node. The VLAN takes its controller and
    ''' IPSpace from the node's ancestors. If the selected node is a VIF, the VLAN is linked to that
    ''' VIF. Otherwise vifID stays -1.
    ''' </summary>
    Public Sub MenuHandler_Add_VLAN(sender As Object, e As System.EventArgs)
        Dim aVlan As FilerDataSet.NetworkInterfaceRow
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Dim filerID As Int64 = -1
        Dim ipspaceID As Int64 = -1
        Dim vifid As Int64 = -1

        ' The expected layout is controller > IPSpace > interface. filerID is read from two levels
        ' up. Any other parent shows a message and adds nothing.
        If GetNodeType(tN_parent) = SDS_Globals.NodeType.IPSPACE Then
            ipspaceID = NodeAttributes.GetNodeID(tN_parent)
            filerID = NodeAttributes.GetNodeID(tN_parent.Parent)
        Else
            MsgBox("uh-oh... interface parent is not an ipspace.")
            Exit Sub
        End If

        If GetNodeType(tN) = SDS_Globals.NodeType.VIF Then
            vifid = NodeAttributes.GetNodeID(tN)
        End If

        Dim myVlanID As Object
        ' Loops until the input is a whole number from 0 to 4095, or until the user enters
        ' nothing. A cancelled InputBox returns an empty string, which leaves the method without
        ' adding a row.
        Do
            myVlanID = InputBox("Please enter VLAN ID (number only):", "VLAN ID")
            If myVlanID = "" Then Exit Sub

            If Not IsNumeric(myVlanID) Then
                MsgBox("Invalid VLAN ID! Please input a number.")
            Else
                Try
                    ' A number too large for CInt raises an exception. It is caught and treated
                    ' the same as a value over 4095, so the prompt repeats.
                    Dim value As Integer = CInt(myVlanID)
                    If value < 0 OrElse CDbl(myVlanID) <> value Then
                        MsgBox("Invalid VLAN ID! Please input a whole number from 0 to 4095.")
                        Continue Do
                    End If
                    If value > 4095 Then
                        MsgBox("Invalid VLAN ID! Value should be less than 4095")
                        Continue Do
                    End If
                Catch ex As Exception
                    MsgBox("Invalid VLAN ID! Value should be less than 4095")
                    Continue Do
                End Try
                Exit Do
            End If
        Loop

        aVlan = FilerDS.NetworkInterface.NewNetworkInterfaceRow
        aVlan.FilerID = filerID
        ' The name is the parent interface's text plus the tag, for example "e0a" and "100" give
        ' "e0a-100".
        aVlan.Name = tN.Text & "-" & CStr(CLng(myVlanID))
        aVlan.VLANTag = CInt(myVlanID)
        aVlan.InterfaceType = SDS_Globals.NodeType.VLAN
        aVlan.IPSpaceID = ipspaceID
        aVlan.vifID = vifid
        ' Adding the row does not touch the tree directly.
        FilerDS.NetworkInterface.AddNetworkInterfaceRow(aVlan)

    End Sub

    ''' <summary>
    ''' Adds a VIF to the selected controller from the dialog's name and type. The VIF is placed in
    ''' the controller's default IPSpace at Level 1. A cancelled dialog or a non-controller node
    ''' adds nothing.
    ''' </summary>
    Public Sub MenuHandler_Add_VIF(sender As Object, e As System.EventArgs)
        Dim vif_dialog As New dialogVIF
        Dim aVif As FilerDataSet.VIFRow
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Dim filerID As Int64 = 0

        If NodeAttributes.GetNodeType(tN) = SDS_Globals.NodeType.FILER Then
            filerID = NodeAttributes.GetNodeID(tN)
        Else
            MsgBox("uh-oh... interface parent is not a controller.")
            Exit Sub
        End If

        If vif_dialog.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        aVif = FilerDS.VIF.NewVIFRow
        aVif.Name = vif_dialog.VIFName
        aVif.FilerID = filerID
        aVif.VIFType = vif_dialog.VIFType
        aVif.IPSpaceID = helper.GetDefaultIPSpaceID(filerID)
        aVif.Level = 1
        ' If the table's unique constraint rejects the name, a ConstraintException is raised. The
        ' row is not added and the user is told the name is a duplicate.
        Try
            FilerDS.VIF.AddVIFRow(aVif)
        Catch error_ As ConstraintException
            MsgBox("Duplicate VIF name.", MsgBoxStyle.Critical, "Duplicate VIF Name")

        End Try

    End Sub

    ''' <summary>
    ''' Adds an IPSpace to the selected controller, named from the dialog's text box.
    ''' </summary>
    Public Sub MenuHandler_Add_IPSpace(sender As Object, e As System.EventArgs)
        Dim ipspace_dialog As New dialogIPSpace
        Dim aipspace As FilerDataSet.IPSpaceRow
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Network.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Dim filerID As Int64 = 0
        Dim dr As System.Windows.Forms.DialogResult

        ' As in the VIF handler, a non-controller node shows the message and adds nothing.
        If NodeAttributes.GetNodeType(tN) = SDS_Globals.NodeType.FILER Then
            filerID = NodeAttributes.GetNodeID(tN)
        Else
            MsgBox("uh-oh... ipspace parent is not a controller.")
            Exit Sub
        End If

        dr = ipspace_dialog.ShowDialog()
        If dr <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        aipspace = FilerDS.IPSpace.NewIPSpaceRow
        aipspace.FilerID = filerID
        aipspace.Name = ipspace_dialog.TextBox_IPSpace.Text
        FilerDS.IPSpace.AddIPSpaceRow(aipspace)

    End Sub

    ''' <summary>
    ''' Creating a controller is left to the ShowController listener. This control passes no
    ''' arguments.
    ''' </summary>
    Public Sub MenuHandler_Add_Controller(sender As Object, e As System.EventArgs)
        RaiseEvent ShowController(Me, Nothing)
    End Sub


    ''' <summary>
    ''' The selected node's text is passed on, so the ShowAggr listener works from the displayed
    ''' name rather than a node ID.
    ''' </summary>
    Public Sub MenuHandler_Add_Aggregate(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Dim evtargs As New CalreRix.ShowAggrEventArgs(tN.Text)
        RaiseEvent ShowAggr(Me, evtargs)
    End Sub

    ''' <summary>
    ''' Passes the selected MultiStore node's ID with -1 as the second argument. Creating the vFiler
    ''' is left to the ShowMultiStore listener.
    ''' </summary>
    Public Sub MenuHandler_Add_vFiler(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_MultiStore.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Dim evtargs As New CalreRix.ShowMultiStoreEventArgs(GetNodeID(tN), -1)
        RaiseEvent ShowMultiStore(Me, evtargs)
    End Sub

    ''' <summary>
    ''' The parent node's text is passed first and the selected node's text second. The ShowFlexVol
    ''' listener therefore gets both levels by name.
    ''' </summary>
    Public Sub MenuHandler_Add_Flexvol(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tN.Parent
        Console.WriteLine(tN.Text & " @ " & tN_parent.Text & " (add flexvol handler) ")
        Dim evtargs As New CalreRix.ShowFlexvolEventArgs(tN_parent.Text, tN.Text)
        RaiseEvent ShowFlexVol(Me, evtargs)
    End Sub

    ''' <summary>
    ''' Creates a root volume named "vol0" on the selected aggregate. Its size is the minimum root
    ''' volume for the controller's model and ONTAP version, taken from the platform/OS binding data
    ''' and converted to Int64 gigabytes. Nothing happens if the node is not an aggregate or if its
    ''' row cannot be found.
    ''' </summary>
    Public Sub MenuHandler_Add_RootVolume(sender As Object, e As System.EventArgs)
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode
        Dim aggregateID As Int64, aggr As CalreRix.FilerDataSet.AggregateRow
        Dim volumesize As Int64


        If GetNodeType(tN) = SDS_Globals.NodeType.AGGR Then
            aggregateID = GetNodeID(tN)
            aggr = FilerDS.Aggregate.FindByAggregateID(aggregateID)
            If Not aggr Is Nothing Then
                volumesize = Convert.ToInt64(CalreRix.SynergyDataManager.getInstance.getPlatformOSBindingRow(aggr.FilerRow.Model, aggr.FilerRow.ONTAPVersion).MinRootVolume_GiB)
                NASAW_Utils.Create_Flexvol(FilerDS, aggr.FilerRow.Hostname, "vol0", aggr.Name, volumesize, "GB", 20, "0 2 6@8,12,16,20", False, False, 0, False, False, "", False, "root")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Expects the layout controller &gt; aggregate &gt; volume. The controller is found two levels
    ''' above the selected volume. Both names are passed to the ShowQtree listener. Any other node
    ''' types only show a message.
    ''' </summary>
    Public Sub MenuHandler_Add_Qtree(sender As Object, e As System.EventArgs)
        Dim tM As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode ' the selected node
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = tM.Parent.Parent ' the filer 
        If (NodeAttributes.GetNodeType(tN) = SDS_Globals.NodeType.FILER AndAlso _
            (NodeAttributes.GetNodeType(tM) = SDS_Globals.NodeType.FLEXVOL Or _
             NodeAttributes.GetNodeType(tM) = SDS_Globals.NodeType.VOLTRADITIONAL)) Then
            Dim evtargs As New CalreRix.ShowQtreeEventArgs(tN.Text, tM.Text)
            RaiseEvent ShowQtree(Me, evtargs)
        Else
            MsgBox("Treenode types are not valid for this handler.")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works out the controller and container names for a new LUN from the selected node's
    ''' position. For a FlexVol, the controller is two levels up. For a Qtree, the volume is one
    ''' level up and the controller three levels up. So a qtree q1 under volume v1 on controller c1
    ''' passes c1, v1 and q1.
    ''' </summary>
    Public Sub MenuHandler_Add_LUN(sender As Object, e As System.EventArgs)
        Dim tN, tM As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim tN_parent As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode
        Dim evtargs As CalreRix.ShowLUNEventArgs

        Select Case NodeAttributes.GetNodeType(tN_parent)
            Case SDS_Globals.NodeType.FLEXVOL
                tN = tN_parent.Parent.Parent
                evtargs = New CalreRix.ShowLUNEventArgs(tN.Text, tN_parent.Text)
            Case SDS_Globals.NodeType.QTREE
                tM = tN_parent.Parent.Parent.Parent
                tN = tN_parent.Parent
                evtargs = New CalreRix.ShowLUNEventArgs(tM.Text, tN.Text, tN_parent.Text)
            ' Any other node type reports its numeric type and returns before the event is raised.
            Case Else
                tN = Nothing
                evtargs = Nothing
                MsgBox("MenuHandler_Add_LUN: Got unexpected nodetype(" & NodeAttributes.GetNodeType(tN_parent) & ")")
                Exit Sub
        End Select

        Console.WriteLine(tN_parent.Text & " @ " & tN.Text & " (add lun handler) ")

        RaiseEvent ShowLUN(Me, evtargs)

    End Sub

    ''' <summary>
    ''' Looks up the selected node's FlexVol row by its node ID and hands it to
    ''' NASAW_Utils.setRootVolume.
    ''' </summary>
    Public Sub MenuHandler_SetRootVolume(sender As Object, e As System.EventArgs)
        Dim vol As FilerDataSet.FlexVolRow
        Dim volID As Int64
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_Storage.SelectedNode

        volID = NodeAttributes.GetNodeID(tN)
        vol = FilerDS.FlexVol.FindByFlexVolID(volID)

        NASAW_Utils.setRootVolume(vol)
    End Sub

    ''' <summary>
    ''' Sets the selected FlexVol as the root storage unit of the MultiStore entry it belongs to.
    ''' Updated is raised even when the node is not a FlexVol and nothing was changed.
    ''' </summary>
    Public Sub flag_as_MultiStore_root(sender As Object, e As System.EventArgs)
        Dim flexVol As FilerDataSet.FlexVolRow
        Dim vFilerID As Int64 = -1
        Dim tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Me.TreeViewAdv_MultiStore.SelectedNode

        If NodeAttributes.GetNodeType(tN) = SDS_Globals.NodeType.FLEXVOL Then
            flexVol = FilerDS.FlexVol.FindByFlexVolID(NodeAttributes.GetNodeID(tN))
            vFilerID = flexVol.vFilerID
            FilerDS.MultiStore.FindByvFilerID(vFilerID).RootStorageUnitID = NodeAttributes.GetNodeID(tN)
        End If

        RaiseEvent Updated(Me, Nothing)

    End Sub

#End Region

    ''' <summary>
    ''' Searches in pre-order for a node of the given type and text. It checks the node itself
    ''' first, then each child subtree in turn. A leaf node with no match continues through its
    ''' following siblings, and the method returns Nothing when the search runs out of nodes.
    ''' </summary>
    Private Function FindTreeNodeByName(SearchString As String, myType As SDS_Globals.NodeType, myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim foundnode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim myNodeType As SDS_Globals.NodeType = GetNodeType(myNode)


        If GetNodeType(myNode) = myType Then
            If SearchString = myNode.Text Then
                Return myNode
            End If
        End If

        If myNode.HasChildren Then
            For Each tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In myNode.Nodes
                foundnode = FindTreeNodeByName(SearchString, myType, tN)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Next
        Else
            If Not myNode.NextNode Is Nothing Then
                foundnode = FindTreeNodeByName(SearchString, myType, myNode.NextNode)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Else
                Return Nothing
            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Searches in the same order as the single-name overload, comparing each node against
    ''' SearchString1 and myType1.
    ''' </summary>
    Private Function FindTreeNodeByName(SearchString1 As String, myType1 As SDS_Globals.NodeType, SearchString2 As String, mytype2 As SDS_Globals.NodeType, SearchString3 As String, myType3 As SDS_Globals.NodeType, myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim foundnode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim myNodeType As SDS_Globals.NodeType = GetNodeType(myNode)


        If GetNodeType(myNode) = myType1 Then
            If SearchString1 = myNode.Text Then
                Return myNode
            End If
        End If

        If myNode.HasChildren Then
            For Each tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In myNode.Nodes
                ' Each child is searched through the single-name overload, so matching below this
                ' level uses only the first name and type.
                foundnode = FindTreeNodeByName(SearchString1, myType1, tN)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Next
        Else
            If Not myNode.NextNode Is Nothing Then
                foundnode = FindTreeNodeByName(SearchString1, myType1, myNode.NextNode)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Else
                Return Nothing
            End If
        End If

        Return Nothing

    End Function


    ''' <summary>
    ''' Follows the same pre-order search as the other overloads, comparing against SearchString1
    ''' and myType1.
    ''' </summary>
    Private Function FindTreeNodeByName(SearchString1 As String, myType1 As SDS_Globals.NodeType, SearchString2 As String, mytype2 As SDS_Globals.NodeType, myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv) As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim foundnode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
        Dim myNodeType As SDS_Globals.NodeType = GetNodeType(myNode)

        If GetNodeType(myNode) = myType1 Then
            If SearchString1 = myNode.Text Then
                Return myNode
            End If
        End If


        If myNode.HasChildren Then
            For Each tN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv In myNode.Nodes
                foundnode = FindTreeNodeByName(SearchString1, myType1, tN)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Next
        Else
            If Not myNode.NextNode Is Nothing Then
                foundnode = FindTreeNodeByName(SearchString1, myType1, myNode.NextNode)
                If Not foundnode Is Nothing Then
                    Return foundnode
                End If
            Else
                Return Nothing
            End If
        End If

        Return Nothing

    End Function


    ''' <summary>
    ''' Changes only the node's displayed text. No dataset row is touched.
    ''' </summary>
    Public Sub RenameNodeText(myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, ByVal newText As String)
        myNode.Text = newText
    End Sub

    ''' <summary>
    ''' Clears the storage tree's selection. Handlers that read SelectedNode without a null check
    ''' expect a node to be selected before they run.
    ''' </summary>
    Public Sub ClearSelectedTreeNode()
        TreeViewAdv_Storage.SelectedNode = Nothing
    End Sub

End Class
