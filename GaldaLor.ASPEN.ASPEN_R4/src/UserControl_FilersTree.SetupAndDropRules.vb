Imports CalreRix
Imports CalreRix.FilerDataSet
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class UserControl_FilersTree
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' -1 is the same value GetNodeID returns for a node without a NodeInfo tag, so these ID fields
    ''' start out marked as holding no node.
    ''' </summary>
    Private copyNodeID As Long = -1
    Private pasteNodeID As Long = -1

    ''' <summary>
    ''' Reads the NodeID from the node's NodeInfo tag. The tag's type is compared exactly with
    ''' GetType(), so a tag of a class derived from NodeInfo also yields -1. Unlike GetNodeType, tn
    ''' itself must not be Nothing.
    ''' </summary>
    Public Function GetNodeID(ByVal tn As TreeNodeAdv) As Long
        If (tn.Tag IsNot Nothing) AndAlso (tn.Tag.GetType() Is GetType(TreeUtils.NodeInfo)) Then
            Dim ni As TreeUtils.NodeInfo = CType(tn.Tag, TreeUtils.NodeInfo)
            Return ni.NodeID
        Else
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Also checks tn for Nothing, so callers can pass a parent that may be missing, such as
    ''' dropnode.Parent in IsDroppable. A null node or a node without a NodeInfo tag both give 999.
    ''' </summary>
    Public Function GetNodeType(ByVal tn As TreeNodeAdv) As SDS_Globals.NodeType
        If (tn IsNot Nothing) AndAlso (tn.Tag IsNot Nothing) AndAlso (tn.Tag.GetType() Is GetType(TreeUtils.NodeInfo)) Then
            Dim ni As TreeUtils.NodeInfo = CType(tn.Tag, TreeUtils.NodeInfo)
            Return ni.Type
        Else
            Return 999
        End If
    End Function

    ''' <summary>
    ''' Returns the NodeInfo's own type text. It gives the literal "Unknown" for a node without a
    ''' NodeInfo tag.
    ''' </summary>
    Public Function GetNodeString(ByVal tn As TreeNodeAdv) As String
        If (tn.Tag IsNot Nothing) AndAlso (tn.Tag.GetType() Is GetType(TreeUtils.NodeInfo)) Then
            Dim ni As TreeUtils.NodeInfo = CType(tn.Tag, TreeUtils.NodeInfo)
            Return ni.TypeString()
        Else
            Return "Unknown"
        End If
    End Function
    Public Sub New()
        InitializeComponent()
        ' Both scrollbars appear automatically on every tree, so deep or long trees can still be
        ' reached.
        TreeViewAdv_Storage.AutoScrolling = ScrollBars.Both
        TreeViewAdv_Network.AutoScrolling = ScrollBars.Both
        TreeViewAdv_MultiStore.AutoScrolling = ScrollBars.Both

        treeViewStorageDragHighlightTracker = New TreeViewAdvDragHighlightTracker(TreeViewAdv_Storage)
        treeViewNetworkDragHighlightTracker = New TreeViewAdvDragHighlightTracker(TreeViewAdv_Network)
        treeViewMultiStoreDragHighlightTracker = New TreeViewAdvDragHighlightTracker(TreeViewAdv_MultiStore)

        ' Each tracker asks two handlers per tree: one for the positions a dragged node may take
        ' and one for insert details. This lets every tree keep its own drop rules.
        AddHandler treeViewStorageDragHighlightTracker.QueryAllowedPositionsForNode, AddressOf TreeDragDrop_Storage_QueryAllowedPositionsForNode
        AddHandler treeViewStorageDragHighlightTracker.QueryDragInsertInfo, AddressOf treeView_Storage_DragHighlightTracker_QueryDragInsertInfo

        AddHandler treeViewNetworkDragHighlightTracker.QueryAllowedPositionsForNode, AddressOf TreeDragDrop_Network_QueryAllowedPositionsForNode
        AddHandler treeViewNetworkDragHighlightTracker.QueryDragInsertInfo, AddressOf treeView_Network_DragHighlightTracker_QueryDragInsertInfo

        AddHandler treeViewMultiStoreDragHighlightTracker.QueryAllowedPositionsForNode, AddressOf TreeDragDrop_Multistore_QueryAllowedPositionsForNode
        AddHandler treeViewMultiStoreDragHighlightTracker.QueryDragInsertInfo, AddressOf treeView_Multistore_DragHighlightTracker_QueryDragInsertInfo

        ' The dictionary is created here, not in SetProject, so ProjectClosedHandler can clear it
        ' even if no project was ever set.
        myNetworkDict = New Dictionary(Of Long, Object)

        ' HideSelection off, plus inactive colours that copy the active background, keep the
        ' storage selection visible after focus moves to another control. Only the storage tree
        ' allows selecting many nodes.
        TreeViewAdv_Storage.HideSelection = False
        TreeViewAdv_Storage.InactiveSelectedNodeBackground = TreeViewAdv_Storage.SelectedNodeBackground
        TreeViewAdv_Storage.InactiveSelectedNodeForeColor = Color.White
        TreeViewAdv_Storage.SelectionMode = TreeSelectionMode.MultiSelectAll

    End Sub

    ''' <summary>
    ''' Stores the project and builds a DBHelper over its FilerDS. It then caches each FilerDS table
    ''' in a WithEvents field, so any Handles clauses on those fields follow the new tables.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        Project = proj
        helper = New DBHelper(Project.FilerDS)
        myStorageSystemTable = FilerDS.StorageSystem
        myFilerTable = FilerDS.Filer
        myAggrTable = FilerDS.Aggregate
        myFlexvolTable = FilerDS.FlexVol
        myQtreeTable = FilerDS.Qtree
        myLUNTable = FilerDS.LUN
        myShelvesTable = FilerDS.DiskShelf
        myNetworkTable = FilerDS.NetworkInterface
        myIPSpaceTable = FilerDS.IPSpace
        myvFilerTable = FilerDS.MultiStore
        myVIFTable = FilerDS.VIF
        ' Every call adds one more InitializationComplete handler, and nothing in this class
        ' removes it.
        AddHandler Project.InitializationComplete, AddressOf Me.ProjectInitDone

    End Sub


    ''' <summary>
    ''' The base handler runs first. Then each tree that has a root is emptied and the network
    ''' dictionary is cleared, so no nodes or cached entries from the closed project stay behind.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        If TreeViewAdv_Storage.Root IsNot Nothing Then
            TreeViewAdv_Storage.Nodes.Clear()
        End If
        If TreeViewAdv_Network.Root IsNot Nothing Then
            TreeViewAdv_Network.Nodes.Clear()
        End If
        If TreeViewAdv_MultiStore.Root IsNot Nothing Then
            TreeViewAdv_MultiStore.Nodes.Clear()
        End If
        myNetworkDict.Clear()

    End Sub

    ''' <summary>
    ''' Writes one console line showing the source node, the target node, their type strings and the
    ''' verdict. Both tags are cast to NodeInfo with no check, so both nodes must carry NodeInfo
    ''' tags.
    ''' </summary>
    Private Sub LogDrop(ByVal srcnode As TreeNodeAdv, ByVal dropnode As TreeNodeAdv, ByVal Droppable As Boolean)
        Dim logString As String = "Got Drop Request:: "
        logString += srcnode.Text & "(" & CType(srcnode.Tag, TreeUtils.NodeInfo).TypeString & ")"
        logString += " ==> "
        logString += dropnode.Text & "(" & CType(dropnode.Tag, TreeUtils.NodeInfo).TypeString & ")"
        logString &= " == " & IIf(Droppable, "Yes", "No")
        Console.WriteLine(logString)
    End Sub

    ''' <summary>
    ''' Decides the verdict from the source and target NodeInfo types. Each Select Case branch sets
    ''' droppable or returns early, and a type with no branch, or an empty Case, leaves the default
    ''' False. Visual Basic Case blocks never fall through, so the empty StorageSystem case also
    ''' returns False.
    ''' </summary>
    Private Function IsDroppable(ByVal srcnode As TreeNodeAdv, ByVal dropnode As TreeNodeAdv, Optional ByVal keypress As Long = 0) As Boolean
        Dim dropType As SDS_Globals.NodeType
        Dim droppable As Boolean = False
        If dropnode Is Nothing Then
            Return False
        End If
        If srcnode Is Nothing Then
            Return False
        End If
        ' Unlike GetNodeType, these casts assume both nodes carry NodeInfo tags.
        Dim ni As TreeUtils.NodeInfo = CType(dropnode.Tag, TreeUtils.NodeInfo)
        dropType = ni.Type
        ni = CType(srcnode.Tag, TreeUtils.NodeInfo)
        Dim srcType As SDS_Globals.NodeType = ni.Type

        Select Case srcType
            ' An aggregate may drop onto type 700 at any time. Onto a filer it is always allowed
            ' when bCopyMoveMode is 1. Otherwise the filer must not already hold this aggregate
            ' name, and none of the aggregate's child volumes may clash. Example: aggr1 with child
            ' vol1 dropped on filer f2 is refused if f2 already has vol1.
            Case SDS_Globals.NodeType.Aggregate
                If dropType = 700 Then
                    droppable = True
                End If
                If dropType = SDS_Globals.NodeType.Filer Then
                    If bCopyMoveMode = 1 Then
                        Return True
                    End If
                    If Not helper.CheckForExistingFilerAggrCombo(dropnode.Text, srcnode.Text, GetNodeID(srcnode)) Then
                        droppable = True
                        ' A single clashing child is enough to refuse; later children without a
                        ' clash do not set droppable back to True.
                        For Each childNode As TreeNodeAdv In srcnode.Nodes
                            If helper.CheckForExistingFilerVolumeCombo(dropnode.Text, childNode.Text, GetNodeID(childNode)) Then
                                droppable = False
                            End If
                        Next
                    End If
                    LogDrop(srcnode, dropnode, droppable)
                End If
            Case SDS_Globals.NodeType.StorageSystem
            Case SDS_Globals.NodeType.Filer
                Return False
            ' A LUN may only go into a qtree or flexvol. Outside copy mode the LUN name must not
            ' already exist in the target, whose ID comes from the drop node. The LUN and TradVol
            ' targets are empty cases and stay False.
            Case SDS_Globals.NodeType.LUN
                droppable = False
                Select Case dropType
                    Case SDS_Globals.NodeType.Qtree
                        If bCopyMoveMode = 1 Then
                            droppable = True
                        ElseIf Not helper.CheckForExistingQtreeLUNCombo(srcnode.Text, GetNodeID(dropnode), -1) Then
                            droppable = True
                        End If
                    Case SDS_Globals.NodeType.FlexVol
                        If bCopyMoveMode = 1 Then
                            droppable = True
                        ElseIf Not helper.CheckForExistingVolumeLUNCombo(srcnode.Text, GetNodeID(dropnode), -1) Then
                            droppable = True
                        End If
                    Case SDS_Globals.NodeType.LUN
                    Case SDS_Globals.NodeType.TradVol
                End Select
                LogDrop(srcnode, dropnode, droppable)
            Case 999
            Case SDS_Globals.NodeType.Qtree
                If dropType = SDS_Globals.NodeType.FlexVol Or dropType = SDS_Globals.NodeType.TradVol Then
                    droppable = True
                End If
                LogDrop(srcnode, dropnode, droppable)
            ' In the MultiStore tree a flexvol may only move onto a MultiStore node under the same
            ' filer ancestor. In the other trees the filer name comes from the drop node's parent
            ' only when that parent is a Filer node. Otherwise it stays empty.
            Case SDS_Globals.NodeType.FlexVol
                If srcnode.TreeView Is TreeViewAdv_MultiStore Then
                    Dim srcFilerID As Long = TreeUtils.GetParentID(srcnode, SDS_Globals.NodeType.Filer)
                    Dim dropFilerID As Long = TreeUtils.GetParentID(dropnode, SDS_Globals.NodeType.Filer)
                    If dropType = SDS_Globals.NodeType.MultiStore AndAlso srcFilerID = dropFilerID Then
                        droppable = True
                    End If
                Else
                    Dim filerName As String = ""
                    If GetNodeType(dropnode.Parent) = SDS_Globals.NodeType.Filer Then
                        filerName = dropnode.Parent.Text
                    End If
                    ' With keypress 33 the checked name gets "vault" appended, for example vol1
                    ' becomes vol1vault. The target must be a flexvol on which that filer, volume
                    ' and qtree combination does not yet exist.
                    If keypress = 33 Then
                        Dim vaultName As String = srcnode.Text & "vault"
                        If dropType = SDS_Globals.NodeType.FlexVol AndAlso Not helper.CheckForExistingFilerVolumeQtreeCombo(filerName, dropnode.Text, vaultName, -1) Then
                            droppable = True
                        End If
                    Else
                        ' Keypress 5 checks the name with "_mirror" appended, for example
                        ' vol1_mirror. Other keypress values check the plain name.
                        Dim volName As String = srcnode.Text & IIf(keypress = 5, "_mirror", "")
                        Console.WriteLine("keypress: " & keypress)
                        ' With keypress 5, the source's parent node is read as its aggregate. The
                        ' drop is refused outright when that aggregate's AggrType differs from the
                        ' target aggregate's.
                        If keypress = 5 AndAlso dropType = SDS_Globals.NodeType.Aggregate AndAlso helper.GetAggregateRowByAggrID(GetNodeID(srcnode.Parent)).AggrType <> helper.GetAggregateRowByAggrID(GetNodeID(dropnode)).AggrType Then
                            Return False
                        End If
                        If dropType = SDS_Globals.NodeType.Aggregate AndAlso Not helper.CheckForExistingFilerVolumeCombo(filerName, volName, GetNodeID(srcnode)) Then
                            droppable = True
                        End If
                    End If
                End If
                LogDrop(srcnode, dropnode, droppable)
            Case SDS_Globals.NodeType.TradVol
                If dropType = SDS_Globals.NodeType.Filer Then
                    droppable = True
                End If
                LogDrop(srcnode, dropnode, droppable)
            ' Onto node type 302 or 301, the source and target must share the same filer ancestor
            ' in the tree. The separate Filer test compares the filer node's ID with the FilerID
            ' on the source's NetworkInterface row. CInt means every ID must fit in an Integer.
            Case 300
                If dropType = 302 Then
                    Dim ifaceRow As NetworkInterfaceRow = FilerDS.NetworkInterface.FindByIfaceID(CInt(GetNodeID(srcnode)))
                    Dim srcVifFilerID As Long = TreeUtils.GetParentID(srcnode, SDS_Globals.NodeType.Filer)
                    Dim dropVifFilerID As Long = TreeUtils.GetParentID(dropnode, SDS_Globals.NodeType.Filer)
                    If srcVifFilerID = dropVifFilerID Then
                        droppable = True
                    End If
                ElseIf dropType = 301 Then
                    Dim srcSpaceFilerID As Long = TreeUtils.GetParentID(srcnode, SDS_Globals.NodeType.Filer)
                    Dim dropSpaceFilerID As Long = TreeUtils.GetParentID(dropnode, SDS_Globals.NodeType.Filer)
                    If srcSpaceFilerID = dropSpaceFilerID Then
                        droppable = True
                    End If
                End If
                If dropType = SDS_Globals.NodeType.Filer Then
                    Dim dropFilerNodeID As Long = GetNodeID(dropnode)
                    Dim ifaceFilerID As Long = FilerDS.NetworkInterface.FindByIfaceID(CInt(GetNodeID(srcnode))).FilerID
                    If dropFilerNodeID = ifaceFilerID Then
                        droppable = True
                    End If
                End If
                LogDrop(srcnode, dropnode, droppable)
            ' Type 302 may always drop onto another 302. Onto a filer or a 301 node, the FilerID
            ' on its VIF row must match the target filer, taken from the node ID or from the
            ' IPSpace row. These cases do not call LogDrop.
            Case 302
                If dropType = 302 Then
                    droppable = True
                ElseIf dropType = SDS_Globals.NodeType.Filer Then
                    Dim dropFilerNodeID As Long = GetNodeID(dropnode)
                    Dim vifFilerID As Long = FilerDS.VIF.FindByVIF_ID(CInt(GetNodeID(srcnode))).FilerID
                    If dropFilerNodeID = vifFilerID Then
                        droppable = True
                    End If
                ElseIf dropType = 301 Then
                    Dim ipSpaceFilerID As Long = FilerDS.IPSpace.FindByIPSpaceID(CInt(GetNodeID(dropnode))).FilerID
                    Dim vifFilerID As Long = FilerDS.VIF.FindByVIF_ID(CInt(GetNodeID(srcnode))).FilerID
                    If ipSpaceFilerID = vifFilerID Then
                        droppable = True
                    End If
                End If
            ' Type 303 may drop only onto a 301 node, and only when that IPSpace row's FilerID
            ' equals the FilerID of the NetworkInterface row found by the source's ID.
            Case 303
                If dropType = 301 Then
                    Dim ipSpaceFilerID As Long = FilerDS.IPSpace.FindByIPSpaceID(CInt(GetNodeID(dropnode))).FilerID
                    Dim ifaceFilerID As Long = FilerDS.NetworkInterface.FindByIfaceID(CInt(GetNodeID(srcnode))).FilerID
                    If ipSpaceFilerID = ifaceFilerID Then
                        droppable = True
                    End If
                End If
            ' A MultiStore node may move onto a 301 node only when both share the same filer
            ' ancestor.
            Case SDS_Globals.NodeType.MultiStore
                If dropType = 301 Then
                    Dim srcFilerID As Long = TreeUtils.GetParentID(srcnode, SDS_Globals.NodeType.Filer)
                    Dim dropFilerID As Long = TreeUtils.GetParentID(dropnode, SDS_Globals.NodeType.Filer)
                    If srcFilerID = dropFilerID Then
                        droppable = True
                    End If
                End If
        End Select
        Return droppable
    End Function

    ''' <summary>
    ''' When this is 1, the existence checks for aggregate-to-filer moves and for LUN targets are
    ''' skipped. The default of 0 keeps those checks in force.
    ''' </summary>
    Private bCopyMoveMode As Integer = 0
    ''' <summary>
    ''' Clears the drop highlight only on the tree the drag left, so the other trees keep their own
    ''' highlight state.
    ''' </summary>
    Private Sub treeViewAdv_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv_Storage.DragLeave, TreeViewAdv_Network.DragLeave, TreeViewAdv_MultiStore.DragLeave
        If sender Is TreeViewAdv_Storage Then
            treeViewStorageDragHighlightTracker.ClearHighlightNode()
        ElseIf sender Is TreeViewAdv_Network Then
            treeViewNetworkDragHighlightTracker.ClearHighlightNode()
        ElseIf sender Is TreeViewAdv_MultiStore Then
            treeViewMultiStoreDragHighlightTracker.ClearHighlightNode()
        End If
    End Sub

#Region "Private Data"

#End Region

#Region "Public Events"

#End Region

    ''' <summary>
    ''' Red until the user chooses another colour through HighLighterColor.
    ''' </summary>
    Private highlighter As Color = Color.Red

    ''' <summary>
    ''' The dialog's colour is read no matter which button closed it. After Cancel, ColorDialog
    ''' still holds its previous colour, so the highlight and button colour stay the same. After OK,
    ''' both the highlight field and the button's background take the new colour.
    ''' </summary>
    Private Sub HighLighterColor_ButtonClicked(ByVal sender As Object, ByVal args As ButtonClickedEventArgs) Handles HighLighterColor.ButtonClicked
        colorDialog1.ShowDialog()
        highlighter = colorDialog1.Color
        HighLighterColor.BackColor = colorDialog1.Color
    End Sub

End Class
