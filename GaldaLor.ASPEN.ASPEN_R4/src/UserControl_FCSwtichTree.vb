Imports System.Text.RegularExpressions

Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.FilerDataSet
Imports Syncfusion.Windows.Forms.Tools


''' <summary>
''' Tree panel that mirrors the FCSwitch, FCSwitchModule and FCSwitchPort tables as switch,
''' module and port nodes. The tree is built in full by BuildFCSwitchTree once the project
''' finishes initializing, and the row-changed and row-deleting handlers keep it in step
''' afterwards. The menu, drag and edit handlers write user actions back to FilerDS, or pass
''' them to helper or project.raiseOpenTab.
''' </summary>
Public Class UserControl_FCSwtichTree
   Inherits SDSBaseUserControl

   ''' <summary>
   ''' Last switch-port node that DragOver coloured blue. Each DragOver pass first turns it back to
   ''' black, so at most one drop target is shown highlighted at a time.
   ''' </summary>
   Private oldNode As TreeNodeAdv = Nothing

#Region "Reflects all reference by this WC"


   ''' <summary>
   ''' The WithEvents fields let the Handles clauses below subscribe to row events. They are
   ''' assigned in SetProject, so the handlers only react to the tables of the current project's
   ''' FilerDS; reassigning a WithEvents field moves the subscriptions to the new table.
   ''' </summary>
   Private WithEvents fcSwitchTable As FCSwitchDataTable

   Private WithEvents fcSwitchModuleTable As FCSwitchModuleDataTable

   ''' <summary>
   ''' Port row events add, relabel and remove port nodes, including the " -&gt; (...)" connection
   ''' suffix after a drop or a Clear Port.
   ''' </summary>
   Private WithEvents fcSwitchPortTable As FCSwitchPortDataTable


#End Region

   ''' <summary>
   ''' MyBase.SetProject runs first because the lines after it read FilerDS and project. The tree
   ''' is not built here: it waits for InitializationComplete, so it is filled once from fully
   ''' loaded tables instead of once per row.
   ''' </summary>
   Public Overloads Overrides Sub SetProject(ByRef proj As SDSProject)

       MyBase.SetProject(proj)

       Me.fcSwitchTable = Me.FilerDS.FCSwitch
       Me.fcSwitchModuleTable = Me.FilerDS.FCSwitchModule
       Me.fcSwitchPortTable = Me.FilerDS.FCSwitchPort

       'Need this to sort Ports "reverse" alphabetically
       Me.TreeViewAdv1.SortWithChildNodes = True
       ' ComparePortName orders "Port <n>" nodes by their number, so Port 2 comes before Port 10
       ' instead of following plain string order.
       Dim pc As New ComparePortName()
       Me.TreeViewAdv1.Root.Comparer = pc

       'Handler for project initialization
       AddHandler project.InitializationComplete, AddressOf Me.ProjectInitDone

   End Sub
   ''' <summary>
   ''' Drops every node so nothing from the closed project stays visible.
   ''' </summary>
   Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
       MyBase.ProjectClosedHandler(sender, e)
       Me.TreeViewAdv1.Nodes.Clear()
   End Sub
   'This is a secret trick I learned to dynamically implement the
   'Label editing feature.. see SyncFusion TreeView WinForm control 
   'Demo for Label editing.  Demo through toolstrip menus is here:
   'http://www.syncfusion.com/winformeditions/Demos/Default.aspx?Action=.\Grid\GridHostedControl.htm
   Private Sub TreeViewAdv1_BeforeEdit(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvBeforeEditEventArgs) Handles TreeViewAdv1.BeforeEdit

       ' The edit box is seeded with the stored switch Name rather than the node text, because
       ' the node text is built by helper.MakeSwitchLabel. The node's ID is looked up as a
       ' SwitchID.
       Dim tn As TreeNodeAdv = e.Node
       e.TextBox.Text = Me.FilerDS.FCSwitch.FindBySwitchID(TreeUtils.GetNodeID(tn)).Name
       e.Cancel = False

   End Sub


''' <summary>
''' Handles both expand and collapse. When the pointer is on a node's text, for example during
''' the double-click that opens a tab, the toggle is cancelled. Otherwise the children of the
''' node under the pointer are re-sorted by port number before they are shown.
''' </summary>
Private Sub Treeviewadv1_BeforeExpand(ByVal sender As Object, ByVal e As TreeViewAdvCancelableNodeEventArgs) Handles TreeViewAdv1.BeforeCollapse, TreeViewAdv1.BeforeExpand

	Dim treeView As TreeViewAdv = TryCast(sender, TreeViewAdv)

	Dim currentPosition As Point = treeView.PointToClient(Control.MousePosition)
       Dim targetNode As TreeNodeAdv

       targetNode = treeView.GetNodeAtPoint(currentPosition, True)

       If targetNode IsNot Nothing Then
           If targetNode.TextBounds.Contains(currentPosition) Then
               ' The Cursor is on the node text
               e.Cancel = True
           End If
       Else
           ' the cursor is not in actual text ( i.e to right of text)
           targetNode = treeView.GetNodeAtPoint(currentPosition, False)

           If targetNode IsNot Nothing Then
               ' Installing the comparer on this node and sorting here keeps number order for
               ' children added after the one-time sort in ProjectInitDone.
               Dim root As New ComparePortName()
               targetNode.Comparer = root
               targetNode.Nodes.Sort()

           End If
       End If

End Sub

''' <summary>
''' Starts a drag carrying only the first selected node. Copy or Move is offered, but DragOver
''' only ever grants Copy. Drop targets read the node back by its TreeNodeAdv type name.
''' </summary>
Private Sub Treeviewadv1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv1.ItemDrag

	Dim sourceTreeview As TreeViewAdv = TryCast(sender, TreeViewAdv)

	Dim sourceItems As TreeNodeAdv() = TryCast(e.Item, TreeNodeAdv())

	Dim sourceNode As TreeNodeAdv = sourceItems(0)

	Dim dde As DragDropEffects = sourceTreeview.DoDragDrop(sourceNode, DragDropEffects.Copy Or DragDropEffects.Move)

End Sub


''' <summary>
''' Escape cancels the drag. Any other key state leaves the default action in place.
''' </summary>
Private Sub Treeviewadv1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles TreeViewAdv1.QueryContinueDrag
	If e.EscapePressed Then
		e.Action = DragAction.Cancel
	End If
End Sub

''' <summary>
''' Completes a drop. The target loses its blue DragOver highlight, then only switch-port
''' targets go on. The source and target IDs are handed to helper.MakeSwitchPortConnection; if
''' that changes the port row, FCSwitchPortRowChanged relabels the node.
''' </summary>
Private Sub TreeViewAdv1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragDrop

	Dim destTreeview As TreeViewAdv = TryCast(sender, TreeViewAdv)

	Dim targetPoint As Point = destTreeview.PointToClient(Control.MousePosition)
       Dim targetNode As TreeNodeAdv = destTreeview.GetNodeAtPoint(targetPoint, True)


       ' only allow drop (of FCPort_Initiator or FCPort_Target) on a Port 
       targetNode.TextColor = Color.Black

	If TreeUtils.GetNodeType(targetNode) <> NodeType.SwitchPort Then Exit Sub

	Dim targetNodeID As Long = TreeUtils.GetNodeID(targetNode)
	' The format name is the full TreeNodeAdv type name, which is the name DoDragDrop stores a
	' plain object under.
	Dim droppedNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
	Dim droppedNodeType As CalreRix.SDS_Globals.NodeType = TreeUtils.GetNodeType(droppedNode)
	' Initiator and target ports are both passed on as FCPort, so helper receives one port
	' type plus HBA.
	If (droppedNodeType = NodeType.FCPort_Initiator Or droppedNodeType = NodeType.FCPort_Target) Then
		droppedNodeType = NodeType.FCPort
       End If

       Dim droppedNodeID As Long = TreeUtils.GetNodeID(droppedNode)
       helper.MakeSwitchPortConnection(targetNodeID, droppedNodeType, droppedNodeID)

End Sub

''' <summary>
''' Decides the drag cursor. Effect starts at None, so every early exit refuses the drop. Only
''' HBA, initiator and target port nodes are considered, and isDroppable has the final say. An
''' allowed target is turned blue and remembered in oldNode.
''' </summary>
Private Sub TreeViewAdv1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragOver
	Dim destTreeview As TreeViewAdv = TryCast(sender, TreeViewAdv)


	e.Effect = DragDropEffects.None

	' Any exception raised during the checks is swallowed, leaving Effect at None, so the drop
	' is refused instead of an error being raised from inside the drag loop.
	Try
		Dim srcNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)

		Dim srcNodeType As Object = TreeUtils.GetNodeType(srcNode)

		If Not srcNode IsNot Nothing OrElse Not (srcNodeType = NodeType.HBA Or srcNodeType = NodeType.FCPort_Initiator Or srcNodeType = NodeType.FCPort_Target) Then
			Exit Sub

		End If
           Dim srcTreeview As TreeViewAdv = srcNode.TreeView

           ' Clearing the previous highlight on every pass means that moving the pointer off a
           ' port turns that port black again.
           If oldNode IsNot Nothing Then
               oldNode.TextColor = Color.Black
           End If

		' SwitchPort is passed as the only target type that may accept a drop.
		If Me.isDroppable(destTreeview, srcNode, NodeType.SwitchPort) Then

               e.Effect = DragDropEffects.Copy
               Dim targetPoint As Point = destTreeview.PointToClient(Control.MousePosition)
               Dim targetNode As TreeNodeAdv = destTreeview.GetNodeAtPoint(targetPoint, True)

               targetNode.TextColor = Color.Blue

               If targetNode IsNot oldNode Then
                   oldNode = targetNode
               End If
		End If
	Catch ex As Exception

	End Try

End Sub



''' <summary>
''' Tests the node under the pointer against the dragged node. It returns False when the pointer
''' is over no node or over a node of another type. An initiator port passes only when all of
''' these hold: the switch has FMCLusterSwitch rows, the first of them is in the port's cluster,
''' the port name is not in the fixed list, and the switch side matches the filer's role. A
''' target port or HBA passes only when the switch has no FMCLusterSwitch rows. Every other case
''' ends at the final Return False.
''' </summary>
Private Function isDroppable(ByVal destTreeview As TreeViewAdv, ByVal srcNode As TreeNodeAdv, ByVal destNodeType As CalreRix.SDS_Globals.NodeType) As Boolean
       Dim switchPortRow As FCSwitchPortRow
       Dim sourceNodeID As Object
       Dim srcNodeTypeStr As String = CStr(TreeUtils.GetNodeType(srcNode))
       Dim targetPoint As Point = destTreeview.PointToClient(Control.MousePosition)
       Dim targetNode As TreeNodeAdv = destTreeview.GetNodeAtPoint(targetPoint, True)
       If targetNode IsNot Nothing Then
           Dim targetNodeID As Long = TreeUtils.GetNodeID(targetNode)

           If TreeUtils.GetNodeType(targetNode) = destNodeType Then
               Select Case srcNodeTypeStr
                   Case NodeType.FCPort_Initiator
                       ' can't be in the same loopback
                       switchPortRow = FilerDS.FCSwitchPort.FindByPortID(targetNodeID)
                       sourceNodeID = TreeUtils.GetNodeID(srcNode)

                       ' The filer that owns the dragged port supplies both the ClusterID and the
                       ' FilerID used in the checks below.
                       Dim portFilerRow As CalreRix.FilerDataSet.FilerRow = FilerDS.FilerPort.FindByPortID(CInt(sourceNodeID)).FilerRow
                       ' Only element 0 of the switch's cluster rows is ever consulted. An empty
                       ' array makes an initiator drop fall through to Return False.
                       Dim fmsArray = switchPortRow.FCSwitchRow.GetFMCLusterSwitchRows()

                       If fmsArray.Length > 0 Then
                           If switchPortRow.FCSwitchRow.GetFMCLusterSwitchRows()(0).ClusterID <> portFilerRow.ClusterID Then ' on different clusters
                               Return False
                           End If

                           ' verify other end of cable not plugged into portT
                           Dim xPortName As Integer

                           ' A target whose port Name equals any value in this fixed list is
                           ' refused for initiator ports, whatever filer they come from.
                           For Each xPortName In {0, 4, 8, 12, 20, 24, 28}
                               If FilerDS.FCSwitchPort.FindByPortID(CInt(targetNodeID)).Name = xPortName Then Return False
                           Next

                           ' The storage system is found by the port's cluster, and its
                           ' PrimaryFilerID and PartnerFilerID decide which switch side may take
                           ' the port.
                           Dim StoSys As CalreRix.FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(portFilerRow.ClusterID)
                           If fmsArray.Length > 0 Then
                               ' Worked case: on a switch whose first cluster row has LocationAB
                               ' "A", a port of the primary filer returns True. A port of the
                               ' partner filer falls to the final Else and returns False; on a
                               ' "B" switch the result is the reverse.
                               If fmsArray(0).LocationAB = "A" And portFilerRow.FilerID = StoSys.PrimaryFilerID Then
                                   Return True
                               ElseIf fmsArray(0).LocationAB = "B" And portFilerRow.FilerID = StoSys.PartnerFilerID Then
                                   Return True
                               Else
                                   Return False
                               End If
                           Else
                               Return False
                           End If
                       End If
                   Case NodeType.FCPort_Target, NodeType.HBA
                       ' Is port occupied already? 
                       switchPortRow = FilerDS.FCSwitchPort.FindByPortID(targetNodeID)

                       ' A switch with no cluster rows accepts target ports and HBAs. A clustered
                       ' switch falls through to Return False.
                       If switchPortRow.FCSwitchRow.GetFMCLusterSwitchRows().Length = 0 Then
                           Return True
                       End If

               End Select
           End If
       End If
       Return False
   End Function

''' <summary>
''' Builds a new context menu on each right-button release, and only when at least one storage
''' system exists. Empty space is treated as a node of type Error with ID 0, which offers "Add
''' Switch". A right-clicked node is made the selected one, so the menu handlers, which act on
''' TreeViewAdv1.SelectedNode, act on it.
''' </summary>
Private Sub TreeViewAdv_Hosts_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseUp

	If e.Button = System.Windows.Forms.MouseButtons.Right And FilerDS.StorageSystem.Rows.Count > 0 Then

           Dim oMenu As New ContextMenu
           Dim pointClickedInTree As New Point(e.X, e.Y)
           Dim targetNode As TreeNodeAdv
           Dim targetInfo As TreeUtils.NodeInfo

           targetNode = Me.TreeViewAdv1.GetNodeAtPoint(pointClickedInTree)

           If targetNode Is Nothing Then
               targetInfo = New TreeUtils.NodeInfo(NodeType.Error, 0)
           Else
               ' The node's Tag must hold a TreeUtils.NodeInfo, whose Type picks the menu
               ' entries.
               targetInfo = CType(targetNode.Tag, TreeUtils.NodeInfo)
               If Not targetNode.Equals(Me.TreeViewAdv1.SelectedNode) Then
                   Me.TreeViewAdv1.SelectedNode = targetNode
               End If
           End If
           Dim ScreenPoint As Point = Me.TreeViewAdv1.PointToScreen(pointClickedInTree)

           ' Converts from tree client coordinates to screen coordinates and back into this
           ' control's coordinates, because oMenu.Show(Me, ...) positions the menu relative to
           ' Me.
           Dim viewPoint As Point = Me.PointToClient(ScreenPoint)


           oMenu.MenuItems.Clear()

           Select Case targetInfo.Type

               Case NodeType.FcSwitch
                   ' The switch's Model is looked up in SynergyDataManager. For example, a model
                   ' whose ModularSlotCount is 0 gets no "Add Module" entry.
                   If SynergyDataManager.getInstance.getFCSwitch(FilerDS.FCSwitch.FindBySwitchID(TreeUtils.GetNodeID(targetNode)).Model).ModularSlotCount > 0 Then
                       oMenu.MenuItems.Add("Add Module", AddressOf AddSwitchModuleMenuHandler)
                   End If

               Case NodeType.Error
                   oMenu.MenuItems.Add("Add Switch", AddressOf AddSwitchMenuHandler)

           End Select

           ' Note go ahead an have ports and modules also respond to the delete feature, this may
           ' come in handy when we are trying to delete  "borked" hba's
           Select Case targetInfo.Type
               Case NodeType.SwitchPort
                   oMenu.MenuItems.Add("Clear Port", AddressOf ClearPortHandler)
               Case Else
                   ' Every node except a port gets a separator. Rename, Delete and Expand All
                   ' follow only when the table holds at least one switch and a node was
                   ' right-clicked, and modules get no Rename.
                   oMenu.MenuItems.Add("-")
                   If FilerDS.FCSwitch.Rows.Count > 0 AndAlso targetNode IsNot Nothing Then
                       If targetInfo.Type <> NodeType.SwitchModule Then
                           oMenu.MenuItems.Add("Rename", AddressOf RenameNodeHandler)
                       End If
                       oMenu.MenuItems.Add("Delete", AddressOf DeleteNodeHandler)
                       oMenu.MenuItems.Add("Expand All", AddressOf ExpandAllBelow)
                   End If
           End Select

           ' "Properties" is always appended but has no click handler attached.
           oMenu.MenuItems.Add("Properties")

           oMenu.Show(Me, viewPoint)


       End If

End Sub

''' <summary>
''' On double-click, opens the FCSwitchWin tab in Open_ mode for the selected switch, module or
''' port, keyed by the node's ID. A right-button double-click returns early so no tab opens.
''' </summary>
Private Sub TreeViewAdv_Hosts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick


       Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
       If selectedNode Is Nothing Then Exit Sub

       ' don't launch a tab if mouse button1 is pressed (it'll show menu)
       If CType(e, MouseEventArgs).Button = Windows.Forms.MouseButtons.Right Then Exit Sub

	Dim selectedType As CalreRix.SDS_Globals.NodeType = CType(selectedNode.Tag, TreeUtils.NodeInfo).Type
	Dim nodeID As Long = CType(selectedNode.Tag, TreeUtils.NodeInfo).NodeID


       Select Case selectedType
           Case NodeType.FcSwitch
               Me.project.raiseOpenTab(TabName.FCSwitchWin, NodeType.FcSwitch, OpenMode.Open_, TreeUtils.GetNodeID(selectedNode), -1, -1)


           Case NodeType.SwitchModule
               Me.project.raiseOpenTab(TabName.FCSwitchWin, NodeType.SwitchModule, OpenMode.Open_, TreeUtils.GetNodeID(selectedNode), -1, -1)

           Case NodeType.SwitchPort
               Me.project.raiseOpenTab(TabName.FCSwitchWin, NodeType.SwitchPort, OpenMode.Open_, TreeUtils.GetNodeID(selectedNode), -1, -1)
       End Select

End Sub

Public Sub AddSwitchModuleMenuHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

       ' Add mode for a module, with the selected switch's ID as the parent. When the module row
       ' is added, FCSwitchModuleRowChanged places its node under the switch with the matching
       ' SwitchID.
       Me.project.raiseOpenTab(TabName.FCSwitchWin, NodeType.SwitchModule, OpenMode.Add, TreeUtils.GetNodeID(Me.TreeViewAdv1.SelectedNode), -1, -1)

End Sub
Public Sub AddSwitchMenuHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

       ' Add mode for a switch has no parent, so every ID is -1. The new row appears through
       ' FCSwitchRowChanged as a root-level node.
       Me.project.raiseOpenTab(TabName.FCSwitchWin, NodeType.FcSwitch, OpenMode.Add, -1, -1, -1)

End Sub

''' <summary>
''' LabelEdit is switched on just for this edit. BeforeEdit seeds the text box, and
''' NodeEditorValidating switches LabelEdit off again, so labels can only be edited through this
''' menu entry.
''' </summary>
Public Sub RenameNodeHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

	Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode

	Select Case TreeUtils.GetNodeType(selectedNode)

		Case 1

		Case Else
			System.Console.WriteLine("Pre: " & selectedNode.Text)
			Me.TreeViewAdv1.LabelEdit = True
			Me.TreeViewAdv1.BeginEdit(selectedNode)
	End Select

End Sub

Public Sub ClearPortHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
       Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
       Dim portId = TreeUtils.GetNodeID(selectedNode)
       ' Only the port ID is passed. If helper changes the port row, FCSwitchPortRowChanged
       ' rebuilds the label without the " -> (...)" suffix.
       helper.ClearFCSwitchPortConnection(portId)


   End Sub

   '
   ' Menu Item - Delete Node.
   Public Sub DeleteNodeHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

       ' Deleting asks for Yes or No first. The prompt combines TreeUtils.GetNodeString with the
       ' node text.
       Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
       Dim selectedType As Object = TreeUtils.GetNodeType(selectedNode)
       Dim nodeString As String = TreeUtils.GetNodeString(selectedNode) & " " & selectedNode.Text

       If MsgBox("Are you sure you want to delete " & nodeString & "?", CType((MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo), MsgBoxStyle), "Delete " & TreeUtils.GetNodeString(selectedNode)) = Microsoft.VisualBasic.MsgBoxResult.Yes Then
           Select Case selectedType
               Case NodeType.Switch
                   Dim fcswitch As CalreRix.FilerDataSet.FCSwitchRow
                   fcswitch = Me.FilerDS.FCSwitch.FindBySwitchID(TreeUtils.GetNodeID(selectedNode))
                   ' AcceptChanges right after Delete commits the removal at once, so the rows
                   ' leave the tables and RejectChanges can no longer bring them back. The module
                   ' and port tables are committed too, so any child rows marked deleted along
                   ' with the switch are removed as well.
                   fcswitch.Delete()
                   Me.FilerDS.FCSwitch.AcceptChanges()
                   Me.FilerDS.FCSwitchModule.AcceptChanges()
                   Me.FilerDS.FCSwitchPort.AcceptChanges()

               Case NodeType.SwitchModule
                   Dim fcSwitchModule As CalreRix.FilerDataSet.FCSwitchModuleRow
                   fcSwitchModule = Me.FilerDS.FCSwitchModule.FindByModuleID(TreeUtils.GetNodeID(selectedNode))
                   fcSwitchModule.Delete()
                   Me.FilerDS.FCSwitchModule.AcceptChanges()

               Case NodeType.SwitchPort

           End Select

           ' The node is removed for every type once the user confirms. For a port node nothing
           ' in the data set changes; only the tree node goes.
           selectedNode.Remove()

       End If

   End Sub

   ' Menu Item - Expand All levels
   Public Sub ExpandAllBelow(ByVal sender As System.Object, ByVal e As System.EventArgs)

       Dim selectedNode As TreeNodeAdv = Me.TreeViewAdv1.SelectedNode
       selectedNode.ExpandAll()

   End Sub

'*******************************************************************
'**********  CHECK DATASET EVENTS IN THIS 
'**********      _____________________________
'*******************************************************************

   Private Sub fcSwitchModuleTable_FCSwitchModuleRowChanged(ByVal sender As Object, ByVal e As FCSwitchModuleRowChangeEvent) Handles fcSwitchModuleTable.FCSwitchModuleRowChanged
       ' While the project is initializing, row events are ignored, because ProjectInitDone
       ' builds the whole tree in one pass.
       If IsProjInitializing Then Exit Sub
       Dim newLabel As String = ""

       ' The fields of a Deleted or Detached row cannot be read, so a label is only built for
       ' live rows.
       If e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached Then
           newLabel = helper.MakeModuleLabel(e.Row)
       End If

       Select Case e.Action
           Case DataRowAction.Add
               Try
                   ' The parent is located by SwitchID and FcSwitch type. Any failure while
                   ' adding is swallowed, leaving the tree without this node until the next full
                   ' build.
                   TreeUtils.AddNodeToTree(newLabel, e.Row.ModuleID, NodeType.SwitchModule, e.Row.SwitchID, NodeType.FcSwitch, Me.TreeViewAdv1, -1, True)
               Catch ex As Exception
               End Try
           ' Commit events are raised by AcceptChanges, as in DeleteNodeHandler. They change no
           ' label, so they are skipped.
           Case DataRowAction.Commit
               Exit Sub
           Case DataRowAction.Change
               TreeUtils.ChangeTreeNode(e.Row.ModuleID, NodeType.SwitchModule, Me.TreeViewAdv1, newLabel)
       End Select

   End Sub
   Private Sub fcSwitchPortTable_FCSwitchPortRowChanged(ByVal sender As Object, ByVal e As FCSwitchPortRowChangeEvent) Handles fcSwitchPortTable.FCSwitchPortRowChanged
       If Me.IsProjInitializing Then
           Exit Sub
       End If
       ' Delete and Commit leave before the label is built: a deleted row's fields cannot be
       ' read, and node removal is handled by FCSwitchPortRowDeleting.
       If e.Action = DataRowAction.Delete Or e.Action = DataRowAction.Commit Then Exit Sub
       ' Worked label: a port with Name 5, for which helper.MakeConnectedItemName returns X,
       ' becomes "Port 5 -> (X)". With an empty result it stays "Port 5". ComparePortName depends
       ' on the "Port <digits>" prefix.
       Dim newLabel As String = "Port " & e.Row.Name
       Dim appendString As String = helper.MakeConnectedItemName(e.Row)
       If appendString <> "" Then newLabel = newLabel & " -> (" & appendString & ")"

       Select Case e.Action
           Case DataRowAction.Add
               Try
                   ' A negative ModuleID puts the port directly under its switch. Any other value
                   ' puts it under the module with that ID.
                   If e.Row.ModuleID < 0 Then  ' no Parent Module
                       TreeUtils.AddNodeToTree(newLabel, e.Row.PortID, NodeType.SwitchPort, e.Row.SwitchID, NodeType.FcSwitch, Me.TreeViewAdv1, -1, True)

                   Else
                       TreeUtils.AddNodeToTree(newLabel, e.Row.PortID, NodeType.SwitchPort, e.Row.ModuleID, NodeType.SwitchModule, Me.TreeViewAdv1, -1, True)

                   End If
               Catch ex As Exception
               End Try
           Case DataRowAction.Change
               TreeUtils.ChangeTreeNode(e.Row.PortID, NodeType.SwitchPort, Me.TreeViewAdv1, newLabel)

       End Select

   End Sub
   ''' <summary>
   ''' Same pattern as the module handler, but switches are root-level nodes, so the parent ID and
   ''' parent type are both -1.
   ''' </summary>
   Private Sub fcSwitchTable_FCSwitchRowChanged(ByVal sender As Object, ByVal e As FCSwitchRowChangeEvent) Handles fcSwitchTable.FCSwitchRowChanged
       If Me.IsProjInitializing Then Exit Sub
       Dim newLabel As String = Nothing

       If e.Row.RowState <> DataRowState.Deleted AndAlso e.Row.RowState <> DataRowState.Detached Then
           newLabel = helper.MakeSwitchLabel(e.Row)
       End If

       Select Case e.Action
           Case DataRowAction.Add
               Try
                   TreeUtils.AddNodeToTree(newLabel, e.Row.SwitchID, NodeType.FcSwitch, -1, -1, Me.TreeViewAdv1, -1, True)
               Catch ex As Exception
                   'this can be ignored
               End Try
           Case DataRowAction.Change
               TreeUtils.ChangeTreeNode(e.Row.SwitchID, NodeType.FcSwitch, Me.TreeViewAdv1, newLabel)
           Case DataRowAction.Commit
               Exit Sub
       End Select

   End Sub


   ''' <summary>
   ''' Clears and rebuilds the tree from FilerDS. For each switch it adds the switch's modules with
   ''' their ports, then the switch's ports with ModuleID &lt;= 0 directly under the switch. Parent
   ''' nodes are passed in directly with SortOrder.None, and sorting is done once afterwards in
   ''' ProjectInitDone.
   ''' </summary>
   Public Sub BuildFCSwitchTree()

       Dim newLabel As String = Nothing
       Dim newNodeText As String = Nothing

       Me.TreeViewAdv1.Nodes.Clear()

       Dim fcswitchNode As TreeNodeAdv

	' First we're going to iterate down through the tables and add the fcswitches
	' and get the Ids,  soas we iterate through the other tables we will already
	' have the parent IDs

	For Each fcswitch As FCSwitchRow In Me.FilerDS.FCSwitch.Rows

		newNodeText = helper.MakeSwitchLabel(fcswitch)

		fcswitchNode = CType(TreeUtils.AddNodeToTree(newNodeText, fcswitch.SwitchID, NodeType.FcSwitch, -1, -1, Me.TreeViewAdv1, -1, True), TreeNodeAdv)

		Dim fcswitchmoduleNode As TreeNodeAdv

		' First add the Switch Modules
		For Each switchModule As FCSwitchModuleRow In fcswitch.GetFCSwitchModuleRows()

               newNodeText = helper.MakeModuleLabel(switchModule)
			fcswitchmoduleNode = CType(TreeUtils.AddNodeToTree(newNodeText, switchModule.ModuleID, NodeType.SwitchModule, fcswitchNode, -1, SortOrder.None), TreeNodeAdv)

			' Module ports are taken from the module's own child rows here.
			For Each switchModulePort As FCSwitchPortRow In switchModule.GetFCSwitchPortRows()
				newNodeText = "Port " & switchModulePort.Name
				newLabel = helper.MakeConnectedItemName(switchModulePort)
				If newLabel <> "" Then newNodeText = newNodeText & " -> (" & newLabel & ")"

				TreeUtils.AddNodeToTree(newNodeText, switchModulePort.PortID, NodeType.SwitchPort, fcswitchmoduleNode, -1, SortOrder.None)
			Next

		Next


		' now add the Switch Ports, attached to either the fabric or a switch module
		For Each switchPort As FCSwitchPortRow In fcswitch.GetFCSwitchPortRows
			' Ports with a positive ModuleID are skipped, because the module loop above has
			' already added them.
			If switchPort.ModuleID <= 0 Then
				newNodeText = "Port " & switchPort.Name

                   newLabel = helper.MakeConnectedItemName(switchPort)
				If newLabel <> "" Then newNodeText = newNodeText & " -> (" & newLabel & ")"

				TreeUtils.AddNodeToTree(newNodeText, switchPort.PortID, NodeType.SwitchPort, fcswitchNode, -1, SortOrder.None)
			End If
		Next

	Next

End Sub



Private Sub mainForm_ProjectClosed(ByVal sender As Object, ByVal e As System.EventArgs)

	' Empties the tree in the same way as ProjectClosedHandler.
	Me.TreeViewAdv1.Nodes.Clear()

End Sub

''' <summary>
''' Ends the edit and switches LabelEdit off before checking, so a new edit can only start from
''' RenameNodeHandler. Only switch nodes are written back. EndEdit raises a Change event, which
''' relabels the node through FCSwitchRowChanged; the Commit raised by AcceptChanges is ignored
''' there.
''' </summary>
Private Sub TreeViewAdv1_NodeEditorValidating(ByVal sender As System.Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvCancelableEditEventArgs) Handles TreeViewAdv1.NodeEditorValidating

	' branch on type of tree node, use TreeUtils.GetNodeType technique later
	Dim msgReturn As MsgBoxResult
	Dim currentNodeType As NodeType
	Dim fcswitchRow As FilerDataSet.FCSwitchRow

	Me.TreeViewAdv1.EndEdit(False)
	Me.TreeViewAdv1.LabelEdit = False

	System.Console.WriteLine("Post: " & e.Label)

	' Need to check if renaming FCSwitch or a Module or a Switchport
	' for now we only support renameing of switch
	currentNodeType = TreeUtils.GetNodeType(e.Node)


	If currentNodeType = NodeType.FcSwitch Then


		' Single quotes are doubled for the DataTable.Select filter. For example, the label
		' Core'1 becomes Name = 'Core''1', so the quote does not end the string.
		If Me.FilerDS.FCSwitch.Select("Name = '" & Replace(e.Label, "'", "''") & "'").Length > 0 Then
			e.Cancel = True
			msgReturn = MsgBox("Duplicate switch name", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.RetryCancel, MsgBoxStyle), "Duplicate name")
			If msgReturn = MsgBoxResult.Retry Then
				e.ContinueEditing = True
			Else
				e.ContinueEditing = False
			End If
			Exit Sub
		End If

		fcswitchRow = Me.FilerDS.FCSwitch.FindBySwitchID(TreeUtils.GetNodeID(e.Node))
		fcswitchRow.BeginEdit()
		fcswitchRow.Name = e.Label
		fcswitchRow.EndEdit()
		fcswitchRow.AcceptChanges()

	End If


   End Sub

''' <summary>
''' Replaces the typed text with helper.MakeSwitchLabel output, so after a rename the node shows
''' the same label format as a freshly built one.
''' </summary>
Private Sub TreeViewAdv1_NodeEditorValidated(ByVal sender As Object, ByVal e As Syncfusion.Windows.Forms.Tools.TreeNodeAdvEditEventArgs) Handles TreeViewAdv1.NodeEditorValidated

	' The change event takes care of refreshing windows objects used in tree
	' let's write code here for now just to make sure the change handler works later
      Dim theSwitch As CalreRix.FilerDataSet.FCSwitchRow = Me.FilerDS.FCSwitch.FindBySwitchID(TreeUtils.GetNodeID(e.Node))
       e.Node.Text = helper.MakeSwitchLabel(theSwitch)

   End Sub

''' <summary>
''' Runs before the switch row is removed and takes the switch node, with all its children, out
''' of the tree. It fires whatever code deleted the row.
''' </summary>
Private Sub fcSwitchTable_FCSwitchRowDeleting(ByVal sender As Object, ByVal e As FCSwitchRowChangeEvent) Handles fcSwitchTable.FCSwitchRowDeleting

	Dim fcSwitchNode As TreeNodeAdv

	fcSwitchNode = TreeUtils.FindTreeNodeByID(e.Row.SwitchID, NodeType.FcSwitch, Me.TreeViewAdv1.Root, True)
	fcSwitchNode.Remove()

End Sub

#Region "Switch Additional Code"

#Region "Tree Additional Code"


   ''' <summary>
   ''' Subscribed in SetProject. It builds the full tree, then sorts every level at once.
   ''' </summary>
   Public Sub ProjectInitDone()

       Dim timerObj As New Stopwatch()

       timerObj.Start()

       BuildFCSwitchTree()
       ' SDSBase auto-enables notifications on AfterInitialize
       ' btw, this method is raised on main form (InitializationComplete()) whenever NotifyInitializeComplete is called

       Me.TreeViewAdv1.Root.SortOrder = SortOrder.Ascending
       Me.TreeViewAdv1.SortWithChildNodes = True
       Me.TreeViewAdv1.Root.Sort()

       timerObj.Stop()

   End Sub

   ''' <summary>
   ''' When both node texts contain "Port " followed by digits, the first such numbers are compared
   ''' numerically. Otherwise String.Compare decides. For example, "Port 2" against "Port 10" gives
   ''' 2 &lt; 10, so -1, while a string comparison would put "Port 10" first. Texts with equal
   ''' numbers compare as 0 even if the rest differs, as with "Port 4" and "Port 4 -&gt; (X)".
   ''' </summary>
   Private Class ComparePortName
       Implements IComparer

       Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

           ' The pattern is not anchored, so it matches the first "Port <digits>" anywhere in the
           ' text.
           Dim r As New Regex("Port (\d+)")
           Dim xText As String = CType(x, TreeNodeAdv).Text
           Dim yText As String = CType(y, TreeNodeAdv).Text
           Dim mX As Match
           Dim mY As Match
           Dim numsMatchX As Boolean
           Dim numsMatchY As Boolean
           Dim xNum As Long
           Dim yNum As Long

           ' see if we are comparing numbered ports first
           numsMatchX = r.IsMatch(xText)
           numsMatchY = r.IsMatch(yText)
           If numsMatchX AndAlso numsMatchY Then
               ' then extract the numbers from the strings
               mX = r.Match(xText)
               mY = r.Match(yText)
               ' then compare the vals
               xNum = CLng(mX.Groups(1).Value)
               yNum = CLng(mY.Groups(1).Value)

               If xNum = yNum Then
                   Return 0
               ElseIf xNum < yNum Then
                   Return -1
               ElseIf xNum > yNum Then
                   Return 1
               End If
           End If

           ' then everything else (e.g, compare "alphabetically", for this class we just
           ' use String.Compare)
           Return String.Compare(xText, yText)
       End Function
   End Class

#End Region

''' <summary>
''' Returns quietly when no node with this port ID is in the tree.
''' </summary>
Private Sub fcSwitchPortTable_FCSwitchPortRowDeleting(ByVal sender As Object, ByVal e As FCSwitchPortRowChangeEvent) Handles fcSwitchPortTable.FCSwitchPortRowDeleting

       Dim portNode As TreeNodeAdv
       portNode = TreeUtils.FindTreeNodeByID(e.Row.PortID, NodeType.SwitchPort, Me.TreeViewAdv1.Root, True)
       If portNode Is Nothing Then Exit Sub
       portNode.Remove()

   End Sub

''' <summary>
''' Removing the module node also removes its port nodes from the tree.
''' </summary>
Private Sub fcSwitchModuleTable_FCSwitchModuleRowDeleting(ByVal sender As Object, ByVal e As FCSwitchModuleRowChangeEvent) Handles fcSwitchModuleTable.FCSwitchModuleRowDeleting

	Dim switchModuleNode As TreeNodeAdv

	switchModuleNode = TreeUtils.FindTreeNodeByID(e.Row.ModuleID, NodeType.SwitchModule, Me.TreeViewAdv1.Root, True)
       switchModuleNode.Remove()

   End Sub

#End Region

   ''' <summary>
   ''' Public events that subscribers can attach to. The menu and double-click handlers in this
   ''' class use project.raiseOpenTab instead.
   ''' </summary>
   Public Event AddModule(ByVal sender As Object, ByVal e As FCSwitchEventArgs)

   Public Event AddSwitch(ByVal sender As Object, ByVal e As EventArgs)

   Public Event ShowSwitch(ByVal sender As Object, ByVal e As FCSwitchEventArgs)
   Public Event ShowModule(ByVal sender As Object, ByVal e As FCSwitchEventArgs)

   Public Event ShowPort(ByVal sender As Object, ByVal e As FCSwitchEventArgs)

End Class
