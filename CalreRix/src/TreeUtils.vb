Imports CalreRix
Imports CalreRix.SDS_Globals
Imports Syncfusion.Windows.Forms.Tools

Public Module TreeUtils

    ''' <summary>
    ''' Tag value stored on every tree node so that a node can be tied back to its dataset record;
    ''' the pair of Type and NodeID identifies a node, because IDs alone may repeat across types.
    ''' </summary>
    Public Structure NodeInfo
        Dim Type As NodeType
        Dim NodeID As Long

        Public Sub New(ByVal Type As NodeType, ByVal ID As Long)
            Me.Type = Type
            Me.NodeID = ID
        End Sub

        ''' <summary>
        ''' Maps the node's type to a display name; several names differ from the enum member
        ''' (vFiler, FC Switch, shelf Stack, Host Bus Adapter), and any type not listed falls back
        ''' to "Other".
        ''' </summary>
        Public Function TypeString() As String
            Select Case Me.Type
                Case NodeType.Aggregate : Return "Aggregate"
                Case NodeType.Cluster : Return "Cluster"
                Case NodeType.Controller : Return "Controller"
                Case NodeType.LUN : Return "LUN"
                Case NodeType.Other : Return "Other"
                Case NodeType.Qtree : Return "Qtree"
                Case NodeType.FlexVol : Return "FlexVol"
                Case NodeType.TradVol : Return "TradVol"
                Case NodeType.DiskLoop : Return "DiskLoop"
                Case NodeType.EthernetPort : Return "EthernetPort"
                Case NodeType.FCLoop : Return "FCLoop"
                Case NodeType.RLM : Return "RLM"
                Case NodeType.VIF : Return "VIF"
                Case NodeType.VlanTagged : Return "VlanTagged"
                Case NodeType.VfilerXtr : Return "vFiler"
                Case NodeType.FC_Switch : Return "FC Switch"
                Case NodeType.SW_Module : Return "Switch Module"
                Case NodeType.SW_Port : Return "Switch Port"
                Case NodeType.Shelf : Return "Disk Shelf"
                Case NodeType.ShelfStack : Return "shelf Stack"
                Case NodeType.FC_HBA : Return "Host Bus Adapter"
                Case NodeType.FC_Host : Return "Host"
                Case NodeType.App : Return "Application"
                Case Else : Return "Other"
            End Select
        End Function
    End Structure

    ''' <summary>
    ''' Returns -1 when the node is Nothing, has no tag, or its tag is not exactly a NodeInfo, so
    ''' callers can treat -1 as "no ID".
    ''' </summary>
    Public Function GetNodeID(ByVal tn As TreeNodeAdv) As Long
        If Not tn Is Nothing AndAlso Not tn.Tag Is Nothing AndAlso tn.Tag.GetType() Is GetType(NodeInfo) Then
            With CType(tn.Tag, NodeInfo)
                Return .NodeID
            End With
        End If
        Return -1
    End Function

    ''' <summary>
    ''' Falls back to NodeType.Other for a missing or foreign tag, which cannot be told apart from a
    ''' node that really is of type Other.
    ''' </summary>
    Public Function GetNodeType(ByVal tn As TreeNodeAdv) As NodeType
        If Not tn Is Nothing AndAlso Not tn.Tag Is Nothing AndAlso tn.Tag.GetType() Is GetType(NodeInfo) Then
            With CType(tn.Tag, NodeInfo)
                Return .Type
            End With
        End If
        Return NodeType.Other
    End Function

    ''' <summary>
    ''' Returns "Unknown" for an untagged node, unlike TypeString, which only ever returns a listed
    ''' name or "Other".
    ''' </summary>
    Public Function GetNodeString(ByVal tn As TreeNodeAdv) As String

        If Not tn.Tag Is Nothing AndAlso tn.Tag.GetType() Is GetType(NodeInfo) Then
            Return CType(tn.Tag, NodeInfo).TypeString
        End If
        Return "Unknown"
    End Function

    ''' <summary>
    ''' Depth-first search: tests this node, then its whole subtree, then each following sibling in
    ''' turn, so starting at the first top-level node covers every top-level node and its
    ''' descendants. The sibling chain is walked by recursion, so stack depth grows with the number
    ''' of siblings as well as with tree depth. searchRecursive only affects the starting node:
    ''' children and siblings are always searched with True. For example, starting at A with
    ''' siblings B and C and searchRecursive False, A's children are skipped but the subtrees of B
    ''' and C are still searched.
    ''' </summary>
    Public Function FindTreeNodeByID(ByVal SearchID As Long, ByVal SearchNodeType As NodeType, ByVal myNode As TreeNodeAdv, Optional ByVal searchRecursive As Boolean = True) As TreeNodeAdv
        If myNode Is Nothing Then
            Return Nothing
        Else
            Dim currentType As NodeType = GetNodeType(myNode)
            Dim currentID As Long = GetNodeID(myNode)

            If currentType = SearchNodeType AndAlso SearchID = currentID Then
                Return myNode
            ElseIf searchRecursive AndAlso myNode.HasChildren Then
                '' search children
                Dim tempNode As TreeNodeAdv = Nothing

                For Each child As TreeNodeAdv In myNode.Nodes
                    tempNode = FindTreeNodeByID(SearchID, SearchNodeType, child, True)
                    If Not tempNode Is Nothing Then
                        Return tempNode
                    End If
                Next
            End If

            '' Search Siblings 
            If Not myNode.NextNode Is Nothing Then
                Dim nextNode As TreeNodeAdv = FindTreeNodeByID(SearchID, SearchNodeType, myNode.NextNode, True)
                If Not nextNode Is Nothing Then
                    Return nextNode
                End If
            End If
        End If

        Return Nothing

    End Function


    '' Creates a new Node in the specified treeview.
    '' If ParentNodeID = -1, it is directly added to the root. Otherwise it searches the tree for the specifed parent and ten adds it directly to it.
    '' Makes the call to find the parent.  Use the call below if you already have the parent node in hand.
    Public Function AddNodeToTree(ByVal NodeName As String, ByVal NodeID As Long, ByVal NewNodeType As NodeType, _
                                  ByVal ParentID As Long, ByVal ParentType As NodeType, ByVal TargetTreeView As TreeViewAdv, _
                                  Optional ByVal LeftImage As Integer = -1, Optional ByVal sortTreeView As Boolean = True) As Object

        ' Times the whole add, and the elapsed milliseconds are added to addTreeLoadMilliSec at
        ' the end; the early return below skips that update.
        Dim sWatch As New Stopwatch
        sWatch.Start()

        Dim NewNode As New TreeNodeAdv(NodeName)
        ' A LeftImage of -1 is stored as-is when no image index is given.
        NewNode.LeftImageIndices = New Integer() {LeftImage}

        '' add the tag to it
        NewNode.Tag = New NodeInfo(NewNodeType, NodeID)

        ' Only negative parent IDs add the node at top level, so an ID of 0 is still looked up as
        ' a parent.
        If ParentID >= 0 Then
            If TargetTreeView.Nodes.Count = 0 Then
                ' Returns the Boolean False rather than a node when a parent is wanted but the
                ' tree is empty, so callers must check the result's type, not just Nothing.
                Return False
            End If

            '' search for the parent first
            Dim ParentNode As TreeNodeAdv = FindTreeNodeByID(ParentID, ParentType, TargetTreeView.Nodes(0))

            '' add to parent node
            If Not ParentNode Is Nothing Then
                ParentNode.Nodes.Add(NewNode)
                If sortTreeView Then
                    ' Sorting re-runs after every insert, so loading many children under one
                    ' parent sorts that parent once per child.
                    ParentNode.SortOrder = SortOrder.Ascending
                    ParentNode.Sort()
                End If
            Else
                ' After this message the new node is still returned even though it is attached to
                ' no tree.
                MsgBox("Orphaned object in dataset.  Can't find parent node in tree.  " & _
                        "(Node: Name = " & NodeName & ", ID = " & NodeID & ", Type = " & NewNodeType & _
                        "(Parent: Type = " & ParentType & ", ID = " & ParentID & ")")
            End If
        Else
            TargetTreeView.Nodes.Add(NewNode)
        End If

        addTreeLoadMilliSec = addTreeLoadMilliSec + sWatch.ElapsedMilliseconds
        sWatch.Stop()
        Return NewNode
    End Function

    '' Alternate version of AddNodeToTree.  Passes ParentNode as TreeNodeAdv rather than an ID and type.
    Public Function AddNodeToTree(ByVal NodeName As String, ByVal NodeID As Long, ByVal NewNodeType As NodeType, _
                                  ByVal ParentNode As TreeNodeAdv, Optional ByVal LeftImage As Integer = -1, _
                                  Optional ByVal sorting As SortOrder = SortOrder.Ascending) As Object
        ' Takes the parent directly, so there is no tree search, no timing and no empty-tree
        ' check.
        Dim NewNode As New TreeNodeAdv(NodeName)
        NewNode.LeftImageIndices = New Integer() {LeftImage}

        '' add the tag to it
        NewNode.Tag = New NodeInfo(NewNodeType, NodeID)

        If Not ParentNode Is Nothing Then
            ParentNode.Nodes.Add(NewNode)

            ' SortOrder.None keeps insertion order; any other value is set on the parent and
            ' applied at once.
            If Not sorting = SortOrder.None Then
                ParentNode.SortOrder = sorting
                ParentNode.Sort()
            End If
        Else
            ' ParentNode is Nothing here, so the parent part of the message always reads type
            ' Other and ID -1.
            MsgBox("Orphaned object in dataset.  Can't find parent node in tree.  " & _
                    "(Node: Name = " & NodeName & ", ID = " & NodeID & ", Type = " & NewNodeType & _
                    "(Parent: Type = " & TreeUtils.GetNodeType(ParentNode) & ", ID = " & TreeUtils.GetNodeID(ParentNode) & ")")
            ' Unlike the ID-based overload, a missing parent returns Nothing instead of the
            ' detached node.
            Return Nothing
        End If

        Return NewNode

    End Function

    Public Sub ChangeTreeNode(ByVal NodeID As Long, ByVal TargetNodeType As NodeType, ByVal TargetTreeView As TreeViewAdv, ByVal NewName As String)

        ' Starts at the tree's Root rather than at the first top-level node, so the top-level
        ' nodes are reached through Root's own children.
        Dim CurrentNode As TreeNodeAdv = FindTreeNodeByID(NodeID, TargetNodeType, TargetTreeView.Root)

        If Not CurrentNode Is Nothing Then
            CurrentNode.Text = NewName
        Else
            ' A missing node is only logged to the console; the tree is left unchanged.
            Console.WriteLine("Didn't find node")
        End If
    End Sub

    Public Sub ChangeTreeNode(ByVal tn As TreeNodeAdv, ByVal NewName As String)

        If Not tn Is Nothing Then
            tn.Text = NewName
        Else
            Console.WriteLine("Didn't find node")
        End If
    End Sub

    Public Sub MoveNode(ByVal SourceNodeID As Long, ByVal SourceNodeType As NodeType, ByVal TargetNodeID As Long, ByVal TargetNodeType As NodeType, _
                                  ByVal TargetTreeView As TreeViewAdv)

        ' Both ends are found by type and ID starting from Root.
        Dim SourceNode As TreeNodeAdv = FindTreeNodeByID(SourceNodeID, SourceNodeType, TargetTreeView.Root)
        Dim DestParentNode As TreeNodeAdv = FindTreeNodeByID(TargetNodeID, TargetNodeType, TargetTreeView.Root)

        ' Moving a node onto its current parent is skipped, which keeps its position among its
        ' siblings unchanged; so is a source or parent that the search did not find.
        If SourceNode Is Nothing OrElse DestParentNode Is Nothing OrElse SourceNode.Parent Is DestParentNode Then
            Return
        Else
            SourceNode.Move(DestParentNode.Nodes)
        End If
    End Sub

    Public Sub MoveNode(ByVal SourceNode As TreeNodeAdv, ByVal destParentNode As TreeNodeAdv)

        ' Same rule as the ID overload: only a change of parent moves the node, and a missing node
        ' or parent (a search that found nothing) moves nothing.
        If Not SourceNode Is Nothing AndAlso Not destParentNode Is Nothing AndAlso Not SourceNode.Parent Is destParentNode Then
            SourceNode.Move(destParentNode.Nodes)
        End If
    End Sub

    Public Sub DeleteTreeNode(ByVal tn As TreeNodeAdv)
        ' A Nothing node is ignored, so the result of a search can be passed straight in.
        If Not tn Is Nothing Then
            tn.Remove()
        End If
    End Sub

    Public Sub DeleteTreeNodeByID(ByVal NodeID As Long, ByVal TargetNodeType As NodeType, ByVal TargetTreeView As TreeViewAdv)
        ' An empty tree, or an ID and type that match no node, leaves the tree unchanged.
        If TargetTreeView.Nodes.Count > 0 Then
            Dim DeleteNode As TreeNodeAdv = FindTreeNodeByID(NodeID, TargetNodeType, TargetTreeView.Nodes(0))
            DeleteTreeNode(DeleteNode)
        End If
    End Sub

    '' Searches up the tree for the desired parent type and returns its ID
    Public Function GetParentID(ByVal tn As TreeNodeAdv, ByVal ParentType As NodeType) As Long
        If tn Is Nothing Then
            Return -1
        End If

        ' The starting node itself counts, so asking a FlexVol node for its FlexVol returns its
        ' own ID. For a LUN under a Qtree under a FlexVol, asking for FlexVol checks the LUN, then
        ' the Qtree, then returns the FlexVol's ID.
        If GetNodeType(tn) = ParentType Then
            Return GetNodeID(tn)
        End If

        ' Climbs one level per call and returns -1 once it passes the top of the tree without a
        ' match.
        Return GetParentID(tn.Parent, ParentType)
    End Function

    Public Function isTreeNodeDroppable(ByVal destTreeview As TreeViewAdv, ByVal destNodeType As NodeType) As Boolean
        Dim destNode As TreeNodeAdv
        Dim retVal As Boolean = False
        Dim pointLoc As New Point
        ' Uses the current screen mouse position, so the result reflects the pointer at the moment
        ' of the call, such as during a drag.
        pointLoc = destTreeview.PointToClient(Control.MousePosition)

        destNode = destTreeview.GetNodeAtPoint(pointLoc, True)
        ' A drop is allowed only when the node under the pointer has exactly the requested type;
        ' empty space under the pointer gives False.
        If destNode IsNot Nothing AndAlso GetNodeType(destNode) = destNodeType Then
            Return True
        End If
        Return retVal

    End Function

    Public Sub cloneNode(ByVal srcNode As TreeNodeAdv, _
                                  ByVal destParentNode As TreeNodeAdv, _
                                  ByVal filerDS As FilerDataSet)

        Dim sWatch As New Stopwatch
        sWatch.Start()

        ' Type and ID of the source node choose which dataset table and row are cloned.
        Dim srcNodeType As String = GetNodeType(srcNode)
        Dim srcNodeID As Long = GetNodeID(srcNode)

        Dim srcRow As DataRow = Nothing

        ' Only aggregates, FlexVols, qtrees and LUNs have a row looked up; for any other type
        ' srcRow stays Nothing and nothing is cloned.
        Select Case srcNodeType
            Case NodeType.Aggregate : srcRow = filerDS.Aggregate.FindByAggregateID(srcNodeID)
            Case NodeType.FlexVol : srcRow = filerDS.FlexVol.FindByFlexVolID(srcNodeID)
            Case NodeType.Qtree : srcRow = filerDS.Qtree.FindByQtreeID(srcNodeID)
            Case NodeType.LUN : srcRow = filerDS.LUN.FindByLUNID(srcNodeID)
        End Select

        ' A source ID with no matching row is also skipped without a message.
        If Not srcRow Is Nothing Then
            Dim cloneHelper As New DBHelper(filerDS)

            ' The clone is made in the dataset under the destination node's type and ID; this
            ' method adds no nodes to the tree.
            cloneHelper.CloneStorageContainer(srcRow, GetNodeType(destParentNode), GetNodeID(destParentNode))
        End If
        sWatch.Stop()
    End Sub

End Module
