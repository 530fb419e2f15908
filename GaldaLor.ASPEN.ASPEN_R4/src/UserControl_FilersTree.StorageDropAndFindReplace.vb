Imports Syncfusion.Windows.Forms.Tools
Imports System.Windows.Forms.Form
Imports ICreate.DataCollection.EncryptionServices
Imports CalreRix.SDS_Globals
Imports CalreRix.Collections
Imports CalreRix.FilerDataSet
Imports System.Text.RegularExpressions
Imports System.Linq
Imports CalreRix

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    'Required by the Windows Form Designer

    ''' <summary>
    ''' Handles a drop on the storage tree. For each selected node it finds the backing FilerDS row
    ''' by node ID. It then uses the node type and e.KeyState to do one of three things: reparent
    ''' the row on a plain drop, create a SnapMirror destination on KeyState 4 (Shift), or create a
    ''' SnapVault destination qtree on KeyState 32 (Alt). Filer and volume IDs are read from the
    ''' target node's ancestors, so the tree must nest filer, aggregate, flexvol, qtree. Afterwards
    ''' it shows a status text and fixes the selection.
    ''' </summary>
    Private Sub treeViewAdv_Storage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_Storage.DragDrop
        Dim StatusString As String = ""
        Dim isRelationshipCreated As Boolean = False
        ' -1 stands for "no node found yet" until a relationship path assigns a real ID.
        Dim targetID As Int64 = -1
        Dim modifiedNodeId As Int64 = -1
        Dim treeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        Dim tn As TreeNodeAdv = e.Data.GetData(GetType(TreeNodeAdv))   ' Get Source node

        ' The tracker is read before ClearHighlightNode, because clearing would discard both the
        ' node and the drop position.
        Dim targetNode As TreeNodeAdv = treeViewStorageDragHighlightTracker.HighlightNode  ' Get node under mouse
        Dim dropPos As Syncfusion.Windows.Forms.Tools.TreeViewDropPositions = treeViewStorageDragHighlightTracker.DropPosition
        treeViewStorageDragHighlightTracker.ClearHighlightNode()
        currentSourceNode = Nothing
        ' Keeps only selected nodes whose parent is not also selected. Dragging a volume together
        ' with one of its qtrees therefore moves the volume alone, and the qtree travels with it
        ' instead of being processed twice.
        Dim set1 As New ArrayList()
        For Each tn In TreeViewAdv_Storage.SelectedNodes
            If Not tn.Parent.IsSelected Then
                set1.Add(tn)
            End If
        Next
        For Each tn In set1
            If tn Is Nothing Then
                Continue For
            End If
            Dim tnType As NodeType = GetNodeType(tn)
            ' The target node is the same for every dragged item, so all items in a multi-select
            ' drop go to one place.
            Dim tnToType As NodeType = GetNodeType(targetNode)

            Dim tnId As Int64 = GetNodeID(tn)
            Dim tnToId As Int64 = GetNodeID(targetNode)

            Select Case tnType
                Case NodeType.Aggregate
                    Dim aggregate As AggregateRow
                    aggregate = FilerDS.Aggregate.FindByAggregateID(tnId)
                    ' The target is expected to be a filer node, because its ID becomes the
                    ' aggregate's FilerID.
                    aggregate.FilerID = CInt(GetNodeID(targetNode))

                    StatusString = "Moved Aggregate"

                Case NodeType.Flexvol
                    Dim volume As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(tnId)
                    Dim volume1 As FlexVolRow

                    ' An exact comparison, so the mirror path runs only when Shift is the sole key
                    ' or button state reported at drop time.
                    If e.KeyState = KeyPressed.ShiftKey Then

                        volume1 = FilerDS.FlexVol.NewFlexVolRow()
                        ' NewFlexVolRow has already given the new row its own FlexVolID. Copying
                        ' ItemArray also copies the source's ID, so the new ID is saved here and
                        ' restored afterwards to keep the primary key unique.
                        Dim tTime As Long = volume1.FlexVolID
                        volume1.ItemArray = volume.ItemArray
                        volume1.FlexVolID = CInt(tTime)
                        ' The target is an aggregate, so its parent is the destination filer.
                        ' vFilerID is set equal to that filer ID.
                        volume1.AggregateID = tnToID
                        volume1.FilerID = GetNodeId(targetNode.Parent)
                        volume1.vFilerID = volume1.FilerID

                        ' The mirror name is the source name plus "_" and the configured postfix.
                        ' For example, "vol1" with postfix "mirror" becomes "vol1_mirror", and an
                        ' empty postfix keeps "vol1".
                        Dim destsuffix As String = CalreRix.SDS_Globals.ASPEN_Settings("OptionSnapMirrorPostfix").ToString
                        If (destsuffix = "") Then
                            volume1.Name = volume.Name
                        Else
                            volume1.Name = volume.Name & "_" & destsuffix
                        End If

                        volume1.ExistingObject = False
                        FilerDS.FlexVol.AddFlexVolRow(volume1)

                        ' The wizard sets up the relationship between the source volume and the
                        ' new copy. If it returns Nothing, the handler exits at once and skips the
                        ' status text, the Updated events and the selection changes below.
                        Dim newwindow As FilerDataSet.SnapMirrorRow = helper.CreateVSM(volume, volume1)
                        If (newwindow Is Nothing) Then
                            Exit Sub
                        End If

                        StatusString = "Volume SnapMirror Relationship created"
                        isRelationshipCreated = True
                        modifiedNodeId = volume1.FlexVolID

                        ' Searches under the target aggregate for the new volume's node so it can
                        ' be selected.
                        Dim targetNewNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(modifiedNodeId, NodeType.Flexvol, targetNode, True)
                        targetNode.Expand()
                        TreeViewAdv_Storage.SelectedNode = targetNewNode

                    ElseIf e.KeyState = KeyPressed.AltKey Then
                        ' The underscore is added here, so with postfix "sv" the destination qtree
                        ' for "vol1" is named "vol1_sv". An empty postfix leaves "vol1".
                        Dim destsuffix As String = CalreRix.SDS_Globals.ASPEN_Settings("OptionSnapVaultPostfix").ToString
                        If (destsuffix <> "") Then
                            destsuffix = "_" & destsuffix
                        End If
                        ' Refuses the vault when the target volume already holds a qtree with that
                        ' name. The target must therefore be a flexvol node.
                        If Not helper.CheckForNameCollision(tnToId, NodeType.Flexvol, volume.Name & destsuffix, NodeType.Qtree, -1) Then
                            Dim SnapVault As SnapVaultRow = FilerDS.SnapVault.NewSnapVaultRow()
                            SnapVault.DestFilerID = CInt(GetNodeId(targetNode.Parent))
                            SnapVault.SrcFilerID = volume.FilerID
                            SnapVault.SrcVolumeID = volume.FlexVolID
                            SnapVault.DestFilerID = FilerDS.FlexVol.FindByFlexVolID(tnToId).FilerID
                            SnapVault.DestVolumeID = tnToId
                            SnapVault.DestQtree = volume.Name & destsuffix
                            ' -1 as the source qtree marks a whole-volume source, which matches
                            ' the "Non-QTree" status text below.
                            SnapVault.SrcQtreeID = -1
                            FilerDS.SnapVault.AddSnapVaultRow(SnapVault)
                            ' The vault row is committed before the destination qtree is created
                            ' and linked to its SnapVaultID.
                            FilerDS.SnapVault.AcceptChanges()
                            Dim destQtree As QtreeRow = FilerDS.Qtree.NewQtreeRow()

                            destQtree.Name = SnapVault.DestQtree
                            destQtree.FilerID = SnapVault.DestFilerID
                            destQtree.VolumeID = SnapVault.DestVolumeID
                            ' Ties the destination qtree to the vault row that produced it.
                            destQtree.SnapVaultId = SnapVault.SnapVaultID
                            FilerDS.Qtree.AddQtreeRow(destQtree)
                            FilerDS.Qtree.AcceptChanges()
                            StatusString = "Non-QTree SnapVault Relationship created"
                            isRelationshipCreated = True
                            modifiedNodeId = destQtree.QtreeID


                            Dim targetNewNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(modifiedNodeId, NodeType.Qtree, targetNode, True)
                            TreeViewAdv_Storage.SelectedNode = targetNewNode
                            targetNode.Expand()
                        Else
                            MsgBox("Duplicate QTree name: '" & volume.Name & destsuffix & "'", vbExclamation, "Duplicate name")
                        End If
                    Else
                        Dim isAtDiffFiler As Boolean = False

                        ' The target is an aggregate whose parent is the filer. The comparison has
                        ' to happen before FilerID is overwritten below.
                        If volume.FilerID <> GetNodeId(targetNode.Parent) Then
                            isAtDiffFiler = True
                        End If

                        volume.BeginEdit()
                        volume.AggregateID = tnToID
                        volume.FilerID = CInt(GetNodeId(targetNode.Parent))
                        ' After the move, the volume's vFilerID is the one helper.GetVfiler0ID
                        ' returns for the new filer.
                        volume.vFilerID = CInt(helper.GetVfiler0ID(volume.FilerID))
                        volume.EndEdit()

                        volume.AcceptChanges()
                        If (isAtDiffFiler) Then
                            ' Only on a cross-filer move, every SnapVault schedule of this volume
                            ' is re-pointed to the new filer. The filter uses the numeric ID, so
                            ' it needs no quoting.
                            Dim snapvaults() As SnapVaultSnapScheduleRow = CType(FilerDS.SnapVaultSnapSchedule.Select("volumeID=" & CStr(volume.FlexVolID)), SnapVaultSnapScheduleRow())
                            For Each snapvault As SnapVaultSnapScheduleRow In snapvaults
                                snapvault.FilerID = volume.FilerID
                            Next
                        End If
                        StatusString = "Moved Volume"
                    End If

                    ' Raised once per moved or mirrored volume, in addition to the final event
                    ' after the loop.
                    RaiseEvent Updated(Me, Nothing)

                Case NodeType.Lun
                    Dim lun As LUNRow = FilerDS.LUN.FindByLUNID(tnId)
                    ' The old volume is captured before the edit, so the sizes of both the source
                    ' and the destination volume can be recalculated.
                    Dim oldVolumeID = lun.VolumeID
                    Dim oldVolume As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(oldVolumeID)
                    Dim vol As FlexVolRow = Nothing
                    lun.BeginEdit()
                    ' On a volume target the filer is two levels up and QtreeID -1 means "directly
                    ' in the volume". On a qtree target the filer is three levels up and the
                    ' volume is the qtree's parent. Any other target type changes nothing here and
                    ' leaves vol as Nothing.
                    Select Case tnToType
                        Case NodeType.Flexvol
                            vol = FilerDS.FlexVol.FindByFlexVolID(tnToID)
                            lun.FilerID = CInt(GetNodeId(targetNode.Parent.Parent))
                            lun.VolumeID = CInt(tnToID)
                            lun.QtreeID = -1
                        Case NodeType.Qtree
                            lun.FilerID = CInt(GetNodeId(targetNode.Parent.Parent.Parent))
                            lun.VolumeID = GetNodeId(targetNode.Parent)
                            lun.QtreeID = CInt(tnToID)
                            vol = FilerDS.FlexVol.FindByFlexVolID(lun.VolumeID)
                    End Select

                    ' Only the "iGroup" preset is adjusted. The mapping is kept only if the new
                    ' filer has an igroup with the same name, otherwise it is cleared. Single
                    ' quotes are doubled for the Select literal, so "ig'1" is searched as "ig''1".
                    Select Case lun.PresetValue
                        Case "iGroup"
                            If FilerDS.iGroup.Select("FilerID = " & lun.FilerID & " AND Name = '" & Replace(lun.MappedTo, "'", "''") & "'").Length = 0 Then
                                lun.MappedTo = ""
                            End If
                        Case "SDW"

                        Case "SDW_Cluster"

                        Case "SDU"
                    End Select

                    lun.EndEdit()
                    lun.AcceptChanges()
                    ' Both the gaining and the losing volume get their sizes recalculated after
                    ' the LUN row is committed.
                    helper.RecalcVolumeSizes(vol)
                    helper.RecalcVolumeSizes(oldVolume)
                    RaiseEvent Updated(Me, Nothing)

                    StatusString = "Moved LUN"

                Case NodeType.Qtree
                    Dim qtree As QTreeRow = FilerDS.Qtree.FindByQtreeID(tnId)   ' Get source qtree

                    ' A Shift-drop of a qtree creates a qtree SnapMirror into the target volume,
                    ' using the suffixed name "name_postfix".
                    If e.KeyState = KeyPressed.ShiftKey Then

                        Dim destsuffix As String = CalreRix.SDS_Globals.ASPEN_Settings("OptionSnapMirrorPostfix").ToString
                        If (destsuffix <> "") Then
                            destsuffix = "_" & destsuffix
                        End If
                        ' Checks the suffixed name against the qtrees already in the target
                        ' volume, the same way the vault paths do.
                        If Not helper.CheckForNameCollision(tnToId, NodeType.Flexvol, qtree.Name & destsuffix, NodeType.Qtree, -1) Then


                            Dim vol As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(tnToId)
                            ' qtree.FlexVolRow is the source volume. The wizard receives the
                            ' destination volume and the new qtree name, and if it returns Nothing
                            ' the whole handler exits.
                            Dim newwindow As FilerDataSet.SnapMirrorRow = helper.CreateQSM(qtree.FlexVolRow, qtree.QtreeID, vol, qtree.Name & destsuffix)
                            If (newwindow Is Nothing) Then
                                Exit Sub
                            End If

                            StatusString = "QTree SnapMirror Relationship created"
                            isRelationshipCreated = True
                            ' The destination qtree is not created in this method, so its ID is
                            ' looked up by name within the target filer and volume in order to
                            ' select its node.
                            targetID = helper.GetQtreeIDByName(vol.FilerID, vol.FlexVolID, qtree.Name & destsuffix)

                            Dim targetNewNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(targetID, NodeType.Qtree, targetNode, True)
                            TreeViewAdv_Storage.SelectedNode = targetNewNode
                            targetNode.Expand()
                        Else
                            MsgBox("Duplicate QTree name: '" & FilerDS.Qtree.FindByQtreeID(tnId).Name & destsuffix & "'", vbExclamation, "Duplicate name")
                        End If
                    ElseIf e.KeyState = KeyPressed.AltKey Then
                        Dim destsuffix As String = CalreRix.SDS_Globals.ASPEN_Settings("OptionSnapVaultPostfix").ToString
                        If (destsuffix <> "") Then
                            destsuffix = "_" & destsuffix
                        End If
                        If Not helper.CheckForNameCollision(tnToId, NodeType.Flexvol, qtree.Name & destsuffix, NodeType.Qtree, -1) Then


                            Dim SnapVault As SnapVaultRow = FilerDS.SnapVault.NewSnapVaultRow()
                            ' Source filer and volume come from the qtree row. SrcQtreeID holds
                            ' the real qtree ID, unlike the -1 used for a whole-volume vault.
                            SnapVault.SrcFilerID = FilerDS.Qtree.FindByQtreeID(tnId).FilerID
                            SnapVault.SrcVolumeID = FilerDS.Qtree.FindByQtreeID(tnId).VolumeID
                            SnapVault.SrcQtreeID = tnId
                            SnapVault.DestFilerID = FilerDS.FlexVol.FindByFlexVolID(tnToId).FilerID
                            SnapVault.DestVolumeID = tnToId
                            SnapVault.DestQtree = qtree.Name & destsuffix
                            FilerDS.SnapVault.AddSnapVaultRow(SnapVault)
                            FilerDS.SnapVault.AcceptChanges()
                            Dim destQtree As QtreeRow = FilerDS.Qtree.NewQtreeRow()

                            destQtree.Name = SnapVault.DestQtree
                            destQtree.FilerID = SnapVault.DestFilerID
                            destQtree.VolumeID = SnapVault.DestVolumeID
                            destQtree.SnapVaultId = SnapVault.SnapVaultID
                            FilerDS.Qtree.AddQtreeRow(destQtree)
                            FilerDS.Qtree.AcceptChanges()

                            StatusString = "QTree SnapVault Relationship created"
                            isRelationshipCreated = True
                            targetID = destQtree.QtreeID

                            Dim targetNewNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(targetID, NodeType.Qtree, targetNode, True)
                            TreeViewAdv_Storage.SelectedNode = targetNewNode
                            targetNode.Expand()
                        Else
                            MsgBox("Duplicate QTree name: '" & FilerDS.Qtree.FindByQtreeID(tnId).Name & destsuffix & "'", vbExclamation, "Duplicate name")
                        End If
                    Else
                        ' A plain move is refused when the target volume already has a qtree with
                        ' the same name. In that case a message is shown and nothing moves.
                        If Not helper.CheckForNameCollision(tnToId, NodeType.Flexvol, qtree.Name, NodeType.Qtree, -1) Then

                            ' The old volume ID is read before VolumeID is reassigned, so the old
                            ' volume's size can still be recalculated.
                            Dim targetVolID As Integer = qtree.VolumeID
                            Dim volume2 As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(targetVolID)
                            Dim volume As FlexVolRow = FilerDS.FlexVol.FindByFlexVolID(tnToID)
                            ' The filer is taken from the target volume's row rather than from the
                            ' tree's ancestors.
                            qtree.FilerID = FilerDS.FlexVol.FindByFlexVolID(tnToID).FilerID
                            qtree.VolumeID = CInt(tnToID)
                            qtree.AcceptChanges()
                            helper.RecalcVolumeSizes(volume)
                            helper.RecalcVolumeSizes(volume2)


                            StatusString = "Moved QTree"
                        Else
                            MsgBox("Duplicate QTree name: '" & qtree.Name & "'", vbExclamation, "Duplicate name")
                        End If
                    End If
            End Select
        Next

        ' Raised after every drop, even when each item was refused or skipped.
        RaiseEvent Updated(Me, Nothing)

        ' The status panel is found by control name, so the parent form must host "StatusBarExt1"
        ' containing "StatusBar_Status".
        Dim panel1 As Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel = CType(Me.ParentForm.Controls("StatusBarExt1").Controls("StatusBar_Status"), Syncfusion.Windows.Forms.Tools.StatusBarAdvPanel)
        panel1.Text = StatusString
        panel1.Visible = True

        ' After the loop, tn holds the last item of set1. For a single plain move that is the
        ' moved node itself.
        If Not isRelationshipCreated And (set1.Count <= 1) Then
            TreeViewAdv_Storage.SelectedNode = tn
        End If
        ' For a multi-item drop, the target's children are re-sorted so the moved nodes fall into
        ' order, and then the target itself is selected.
        If (set1.Count > 1) Then
            targetNode.Nodes.Sort()
            targetNode.Expand()
            TreeViewAdv_Storage.SelectedNode = targetNode
        End If
    End Sub

    ''' <summary>
    ''' Collects nodes whose type matches searchNodeType (NullType accepts any type) and whose text
    ''' passes isTextMatch. It first searches the selected node's subtree, then the whole tree from
    ''' its roots. With findAll, each match is highlighted and selected in turn, so the last match
    ''' stays selected. A selected node must exist.
    ''' </summary>
    Public Function findNodesByTextAndType(ByVal searchText As String, ByVal searchNodeType As NodeType, ByVal isIgnoreCase As Boolean, ByVal isMatchWhole As Boolean, ByVal findAll As Boolean) As TreeNodeAdvCollection
        Dim tc As TreeNodeAdvCollection = TreeViewAdv_Storage.Nodes
        Dim rtc As New TreeNodeAdvCollection

        Dim nTn As TreeNodeAdv
        ' The selected node's subtree is scanned first, so matches found there come first in the
        ' returned collection.
        For Each nTn In TreeViewAdv_Storage.SelectedNode.Nodes
            If searchNodeType = NodeType.NullType Or GetNodeType(nTn) = searchNodeType Then
                If CalreRix.ASPEN_Util.isTextMatch(searchText, nTn.Text, isIgnoreCase, isMatchWhole) Then
                    If findAll Then
                        ' At this level a match is highlighted and selected only when its parent
                        ' is collapsed, whereas FindRecursive highlights every match.
                        If Not nTn.Parent.Expanded Then

                            TreeViewAdv_Storage.SelectedNode = nTn
                            nTn.Background = TreeViewAdv_Storage.SelectedNodeBackground
                            nTn.TextColor = System.Drawing.Color.White
                        End If
                    End If
                    rtc.Add(nTn)
                End If
            End If
            'Find the children
            FindRecursive(searchText, searchNodeType, isIgnoreCase, isMatchWhole, nTn, findAll, rtc)
        Next

        ' The second pass covers the whole tree. FindRecursive skips nodes already collected,
        ' which stops the first pass's deeper matches from being added again.
        For Each nTn In tc
            If searchNodeType = NodeType.NullType Or GetNodeType(nTn) = searchNodeType Then
                If CalreRix.ASPEN_Util.isTextMatch(searchText, nTn.Text, isIgnoreCase, isMatchWhole) Then
                    If findAll Then
                        If Not nTn.Parent.Expanded Then
                            TreeViewAdv_Storage.SelectedNode = nTn
                            nTn.Background = TreeViewAdv_Storage.SelectedNodeBackground
                            nTn.TextColor = System.Drawing.Color.White
                        End If
                    End If
                    rtc.Add(nTn)
                End If
            End If
            'Find the children
            FindRecursive(searchText, searchNodeType, isIgnoreCase, isMatchWhole, nTn, findAll, rtc)
        Next
        Return rtc
    End Function

    ''' <summary>
    ''' Depth-first walk below tNode. lookin 0 accepts any type. tc is the shared accumulator and
    ''' gets a node only if it is not already present. With findAll, every match is selected and
    ''' recoloured, so the last match visited stays selected.
    ''' </summary>
    Private Sub FindRecursive(ByVal searchText As String, ByVal lookin As Integer, ByVal isIgnoreCase As Boolean, _
                                    ByVal isMatchWhole As Boolean, ByVal tNode As TreeNodeAdv, ByVal findAll As Boolean, ByRef tc As TreeNodeAdvCollection)
        Dim nTn As TreeNodeAdv
        For Each nTn In tNode.Nodes
            If (lookin = 0 Or (GetNodeType(nTn) = lookin)) Then
                If CalreRix.ASPEN_Util.isTextMatch(searchText, nTn.Text, isIgnoreCase, isMatchWhole) Then
                    If findAll Then
                        TreeViewAdv_Storage.SelectedNode = nTn
                        nTn.Background = TreeViewAdv_Storage.SelectedNodeBackground
                        nTn.TextColor = System.Drawing.Color.White
                    End If
                    If Not tc.Contains(nTn) Then
                        tc.Add(nTn)
                    End If
                End If
            End If
            'Find the children
            FindRecursive(searchText, lookin, isIgnoreCase, isMatchWhole, nTn, findAll, tc)
        Next
    End Sub

    ''' <summary>
    ''' Applies a regex replace to the node's text and writes the result into the row's name when no
    ''' clashing row exists. It returns True on success. On a refusal it shows a message and returns
    ''' False. Node types outside the five cases leave the result False.
    ''' </summary>
    Public Function replaceNode(ByVal tn As TreeNodeAdv, ByVal findString As String, ByVal replaceWith As String, ByVal isIgnoreCase As Boolean) As Boolean
        Dim id As Integer = GetNodeId(tn)
        Dim tnType As NodeType = GetNodeType(tn)
        Dim findResult As Object = False
        Dim temp_tn_string As String

        ' findString is a regex pattern, not literal text. For example, "vol" replaced with "data"
        ' turns "vol_vol1" into "data_data1", and a "." in the pattern matches any character.
        temp_tn_string = Regex.Replace(tn.Text, findString, replaceWith, If(isIgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None))

        Select Case tnType
            Case NodeType.Filer
                Dim tempRow As FilerDataSet.FilerRow
                ' Hostnames are compared across all filers. A replacement that leaves the name
                ' unchanged matches the row itself and is refused as well.
                If FilerDS.Filer.Select("Hostname = '" + Replace(temp_tn_string, "'", "''") + "'").Length > 0 Then ' do not allow hostname replace to hostname that is already exist
                    MsgBox("Replace is not allowed since a same controller name is already exist.")
                    Return False
                Else
                    tempRow = FilerDS.Filer.FindByFilerID(id)
                    tempRow.Hostname = temp_tn_string
                    tempRow.AcceptChanges()
                    findResult = True
                End If
            Case NodeType.Aggregate

                Dim tempRow As FilerDataSet.AggregateRow
                tempRow = FilerDS.Aggregate.FindByAggregateID(id)
                ' Aggregate names only have to be unique within the same filer.
                If FilerDS.Aggregate.Select("Name = '" + Replace(temp_tn_string, "'", "''") + "' AND FilerID = " + tempRow.FilerID.ToString).Length > 0 Then
                    MsgBox("Replace is not allowed since a same aggregate name is already exist.")
                    Return False
                Else
                    tempRow.Name = temp_tn_string
                    tempRow.AcceptChanges()
                    findResult = True
                End If

            Case NodeType.Flexvol

                Dim tempRow As FilerDataSet.FlexVolRow
                tempRow = FilerDS.FlexVol.FindByFlexVolID(id)
                ' Flexvol names are checked against other volumes on the same filer only.
                If FilerDS.FlexVol.Select("Name = '" + Replace(temp_tn_string, "'", "''") + "' AND FilerID = " + tempRow.FilerID.ToString).Length > 0 Then
                    MsgBox("Replace is not allowed since a same flexvol name is already exist.")
                    Return False
                Else
                    tempRow.Name = temp_tn_string
                    tempRow.AcceptChanges()
                    findResult = True
                End If

            Case NodeType.Lun

                Dim tempRow As FilerDataSet.LUNRow
                tempRow = FilerDS.LUN.FindByLUNID(id)
                If FilerDS.LUN.Select("Name = '" + Replace(temp_tn_string, "'", "''") + "' AND VolumeID = " + tempRow.VolumeID.ToString + " AND QtreeID = " + tempRow.QtreeID.ToString).Length > 0 Then
                    MsgBox("Replace is not allowed since a same LUN name is already exist.")
                    Return False
                Else
                    tempRow.Name = temp_tn_string
                    tempRow.AcceptChanges()
                    findResult = True
                End If

            Case NodeType.Qtree

                Dim tempRow As FilerDataSet.QtreeRow
                tempRow = FilerDS.Qtree.FindByQtreeID(id)
                If FilerDS.Qtree.Select("Name = '" + Replace(temp_tn_string, "'", "''") + "' AND VolumeID = " + tempRow.VolumeID.ToString).Length > 0 Then
                    MsgBox("Replace is not allowed since a same Qtree name is already exist.")
                    Return False
                Else
                    tempRow.Name = temp_tn_string
                    tempRow.AcceptChanges()
                    findResult = True
                End If
        End Select
        ' findResult holds a Boolean in an Object, and it is converted on return.
        Return findResult
    End Function

    ''' <summary>
    ''' Runs replaceNode on each node. After each refusal, which has already shown its own message,
    ''' it asks whether to go on. Cancel stops the loop, and renames already made stay in place.
    ''' </summary>
    Public Sub replaceAll(ByRef nodes As TreeNodeAdvCollection, ByVal findString As String, ByVal replaceWith As String, ByVal isIgnoreCase As Boolean)
        Dim findResult As Boolean

        For Each tn As TreeNodeAdv In nodes
            findResult = replaceNode(tn, findString, replaceWith, isIgnoreCase)
            If findResult = False Then
                Dim continueAnswer As Microsoft.VisualBasic.MsgBoxResult
                continueAnswer = MsgBox("Do you want to continue replace others?", Microsoft.VisualBasic.MsgBoxStyle.OkCancel + Microsoft.VisualBasic.MsgBoxStyle.Question, "Replace All Continue")
                If continueAnswer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        Next
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer's component container is disposed only on an explicit dispose, not during
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
