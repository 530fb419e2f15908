Imports CalreRix
Imports CalreRix.FilerDataSet

''' <summary>
''' Keeps the project's iGroup rows and a tree of clusters, controllers, iGroups and members in
''' step, and edits one iGroup at a time through the form fields. SetProject binds the controller
''' list and the typed tables whose row events update the tree, while ProjectInitDone builds the
''' whole tree once project loading ends. currentRecordID is the shared state: -1 means the form
''' adds a new group, any other value is the iGroupID being edited, set by a double-click and reset
''' by Clear or "Add iGroup". Every input change calls UpdateMe to set the Save button mode and the
''' duplicate-name error. Save calls MakeDataRows, which inserts or updates the row and raises
''' Updated.
''' </summary>
Public Class UserControl_iGroups
  Inherits SDSBaseUserControl

  Private hostHBAview As DataView
  ''' <summary>
  ''' -1 puts the form in add mode; a value of 0 or more is the iGroupID of the row loaded by a tree
  ''' double-click, and every add-versus-edit branch in this class tests its sign.
  ''' </summary>
  Private currentRecordID As Long = -1 'should help sort out multiple LUNcreate messages

  ''' <summary>
  ''' Raised after data adds, changes and deletes so listeners can refresh; Commit actions return
  ''' early and never raise it.
  ''' </summary>
  Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)
  Public Event ShowHBAs(ByVal sender As Object, ByVal e As System.EventArgs)

  ''' <summary>
  ''' These WithEvents references stay Nothing until SetProject assigns them, so none of the Handles
  ''' clauses on their row events fire before then.
  ''' </summary>
  Private WithEvents myIGroupTable As FilerDataSet.iGroupDataTable
  Private WithEvents myIGroupMemberTable As FilerDataSet.iGroupMemberDataTable
  Private WithEvents myControllerTable As FilerDataSet.FilerDataTable
  Private WithEvents myStorageSystemTable As FilerDataSet.StorageSystemDataTable

  ''' <summary>
  ''' The node the mouse was last over; MouseMove rebuilds the tooltip only when the node under
  ''' the pointer differs from it.
  ''' </summary>
  Private oldNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = Nothing


#Region "properties"

  ''' <summary>
  ''' FilerID of the selected controller, read from the combo bound in SetProject; MakeDataRows
  ''' stores it and UpdateMe filters duplicates by it.
  ''' </summary>
  Public ReadOnly Property ControllerID As Long
    Get
      Return ASPEN_Util.GetComboBoxValue(ComboBox_Controller, "FilerID")
    End Get
  End Property

  ''' <summary>
  ''' Setting this raises TextChanged, so every programmatic assignment also runs UpdateMe.
  ''' </summary>
  Public Property iGroupName() As String
    Get
      Return TextBox_iGroupName.Text
    End Get
    Set(ByVal value As String)
      TextBox_iGroupName.Text = value
    End Set
  End Property


  ''' <summary>
  ''' Setting Checked in code does not raise Click, so this setter never triggers UpdateMe by
  ''' itself.
  ''' </summary>
  Public Property ALUA() As Boolean
    Get
      Return CheckBox_ALUA.Checked
    End Get
    Set(ByVal value As Boolean)
      CheckBox_ALUA.Checked = value
    End Set
  End Property


	''' <summary>
	''' Works in hostnames while ControllerID works in FilerIDs; the setter changes the selection,
	''' which raises SelectedIndexChanged and runs UpdateMe.
	''' </summary>
	Public Property Controller() As String
		Get
			Return ASPEN_Util.GetComboBoxValue(ComboBox_Controller, "Hostname")
		End Get
		Set(ByVal value As String)
			ASPEN_Util.SetComboBoxValue(ComboBox_Controller, value)
		End Set
	End Property


  ''' <summary>
  ''' Changing the selection runs UpdateMe and then SetDefaultSettingsForALUA, so setting this
  ''' overwrites the ALUA checkbox with the OS default.
  ''' </summary>
  Public Property OSType() As String
    Get
      Return ASPEN_Util.GetComboBoxValue(ComboBox_OSType, "Name")
    End Get
    Set(ByVal value As String)
      ASPEN_Util.SetComboBoxValue(ComboBox_OSType, value)
    End Set
  End Property

  ''' <summary>
  ''' The getter returns "fcp" when neither radio is checked; the setter ignores any value other
  ''' than "fcp" or "iscsi" and leaves the radios as they were.
  ''' </summary>
  Public Property igroupType As String
    Get
      If RadioButton_FCP.Checked Then Return "fcp"
      If RadioButton_iSCSI.Checked Then Return "iscsi"
      Return "fcp"
    End Get
    Set(ByVal value As String)
      Select Case value
        Case "fcp"
          RadioButton_FCP.Checked = True
        Case "iscsi"
          RadioButton_iSCSI.Checked = True
      End Select
    End Set
  End Property

#End Region


  'Base Class override
  Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
    ' The base call must come first because FilerDS and project, used below, are read from the
    ' base control.
    MyBase.SetProject(proj)

    'Do not put UI specific initialization code in here

    '"shadow" copies of Data for specific controls
    ' most "of the Plugin" should use project.FilerDS.* SOLELY
    myIGroupTable = FilerDS.iGroup
    myControllerTable = FilerDS.Filer
    myStorageSystemTable = FilerDS.StorageSystem
    myIGroupMemberTable = FilerDS.iGroupMember

    ' With Hostname displayed and FilerID as value, the same selection serves both the Controller
    ' and ControllerID properties.
    ComboBox_Controller.DataSource = FilerDS.Filer
    ComboBox_Controller.DisplayMember = "Hostname"
    ComboBox_Controller.ValueMember = "FilerID"

    ' The tree is built only when the project reports that initialization is complete; the iGroup,
    ' Filer and member handlers return while project.initializing is set, so that bulk load does
    ' not add nodes one row at a time.
    AddHandler project.InitializationComplete, AddressOf ProjectInitDone
  End Sub

  ''' <summary>
  ''' Adds a member row marked as not Existing; adding it raises iGroupMemberRowChanged with Add,
  ''' which puts the member node under its iGroup node. DragDrop calls this when an HBA is dropped
  ''' on an iGroup.
  ''' </summary>
  Sub MakeiGroupMemberDataRow(ByVal iGroupID As Long, ByVal HBAid As Long)
    Dim newiGroupMamberRow As FilerDataSet.iGroupMemberRow = FilerDS.iGroupMember.NewiGroupMemberRow
    newiGroupMamberRow.Existing = False
    newiGroupMamberRow.HBA_ID = HBAid
    newiGroupMamberRow.iGroupID = iGroupID
    FilerDS.iGroupMember.AddiGroupMemberRow(newiGroupMamberRow)
  End Sub

  ''' <summary>
  ''' Loads name, OS type and controller from a row but does not change currentRecordID, ALUA or
  ''' protocol type. Because setting OSType applies the OS default for ALUA, the checkbox ends up
  ''' reflecting the OS rather than the row.
  ''' </summary>
  Public Sub Populate(ByVal iGroupRow As FilerDataSet.iGroupRow)
    iGroupName = iGroupRow.Name
    OSType = iGroupRow.OSType
    Controller = FilerDS.Filer.FindByFilerID(iGroupRow.FilerID).Hostname

    ' Rows marked Existing keep their name and controller locked, leaving only OS type, protocol
    ' and ALUA editable.
    If iGroupRow.Existing = True Then 'disable edit function to some field or whole record, depends on requirement
      ComboBox_Controller.Enabled = False
      TextBox_iGroupName.Enabled = False
    Else
      ComboBox_Controller.Enabled = True
      TextBox_iGroupName.Enabled = True
    End If
  End Sub

  ''' <summary>
  ''' Writes the form into the iGroup table: a new row when currentRecordID is negative, otherwise
  ''' the row being edited. Callers check the required fields first, as Button1_Save_Click does.
  ''' </summary>
  Public Sub MakeDataRows()
    Dim iGroupRow As FilerDataSet.iGroupRow

    If currentRecordID < 0 Then
      iGroupRow = FilerDS.iGroup.NewiGroupRow
    Else
      iGroupRow = FilerDS.iGroup.FindByiGroupID(currentRecordID)
      ' BeginEdit holds back the change event until EndEdit, so the edit raises a single
      ' RowChanged with Change instead of one per field.
      iGroupRow.BeginEdit()
    End If

    iGroupRow.FilerID = ControllerID
    iGroupRow.OSType = OSType
    iGroupRow.Name = iGroupName
    iGroupRow.ALUA = ALUA

    If RadioButton_FCP.Checked Then
      iGroupRow.Type = "fcp"
    Else
      iGroupRow.Type = "iscsi"
    End If

    If currentRecordID < 0 Then
      ' Adding raises RowChanged with Add, which puts the new node under its controller.
      ' currentRecordID stays -1, so the form remains in add mode with the other fields kept for
      ' the next group; clearing the name runs UpdateMe before the button is forced to add mode.
      FilerDS.iGroup.AddiGroupRow(iGroupRow)
      TextBox_iGroupName.Text = ""
      ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.add)
    Else
      ' EndEdit raises the Change event, which renames and moves the tree node and rewrites
      ' MappedTo on the group's LUN rows; AcceptChanges then raises Commit, which the handler
      ' ignores. UpdateMe follows, and because the row now matches the fields, its last check
      ' turns Save clean.
      iGroupRow.EndEdit()
      iGroupRow.AcceptChanges()
      UpdateMe()
      currentRecordID = iGroupRow.iGroupID
    End If
  End Sub

  ''' <summary>
  ''' Sets the Save button through checks that run in order, so a later match overrides an earlier
  ''' one. For example, with record 7 loaded and nothing changed, the button first becomes dirty,
  ''' then the final comparison sets it clean.
  ''' </summary>
  Public Sub UpdateMe()
    If currentRecordID < 0 Then
      ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.save)
    Else
      ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.dirty)
    End If

    'enforce required fields.... all of them  
    If iGroupName = "" Or Controller = "" Or OSType = "" Then
      ' A missing required field leaves add mode for a new record and clean for an edit, so the
      ' button never shows a savable state.
      ASPEN_Util.UpdateSaveButton(Button1_Save, CType(IIf(currentRecordID < 0, ASPEN_Util.SaveMode.add, ASPEN_Util.SaveMode.clean), ASPEN_Util.SaveMode))
    End If

    ' prevent dupe iGroup
    If iGroupName <> "" And currentRecordID >= 0 And Controller <> "" Then
      ' Replace doubles each single quote so the name stays one literal in the DataTable.Select
      ' filter: db'grp becomes 'db''grp'.
      If FilerDS.iGroup.Select("FilerID = " & ControllerID & " AND Name = '" & Replace(iGroupName, "'", "''") & "' AND iGroupID <> " & currentRecordID).Length > 0 Then
        ErrorProvider1.SetError(TextBox_iGroupName, "Duplicate iGroup Name on this Controller")
        ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.clean)
        ' Leaving here skips the unchanged-fields check below, so the error and the clean button
        ' state are what remain.
        Exit Sub
      Else
        ErrorProvider1.SetError(TextBox_iGroupName, "")
      End If
    ElseIf iGroupName <> "" And Controller <> "" And currentRecordID < 0 Then
      If FilerDS.iGroup.Select("FilerID = " & ControllerID & " AND Name = '" & Replace(iGroupName, "'", "''") & "'").Length > 0 Then
        ErrorProvider1.SetError(TextBox_iGroupName, "Duplicate iGroup Name on this Controller")
        ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.add)
        Exit Sub
      Else
        ErrorProvider1.SetError(TextBox_iGroupName, "")
      End If
    End If


    'further restriction:  Field entries must all be different from the original,
    'if they are all the SAME then it's clean
    If currentRecordID >= 0 Then
      ' The controller is part of this comparison, so changing only the controller leaves the
      ' button dirty; changing only ALUA or the protocol type does not count as unchanged.
      Dim iGroupRow As FilerDataSet.iGroupRow = FilerDS.iGroup.FindByiGroupID(currentRecordID)
      If iGroupRow IsNot Nothing Then
        If _
            iGroupRow.Name = iGroupName AndAlso
            iGroupRow.FilerID = ControllerID AndAlso
            iGroupRow.OSType = OSType AndAlso
            iGroupRow.Type = igroupType AndAlso
            iGroupRow.ALUA = ALUA Then
          ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.clean)
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Nodes are cleared only when the tree has a root, so a close before the tree exists does
  ''' nothing.
  ''' </summary>
  Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    'this thing is GARBAGE and will throw exceptions if you .Clear it everytime a project closes.
    If TreeViewAdv_iGroups.Root IsNot Nothing Then TreeViewAdv_iGroups.Nodes.Clear()
  End Sub

  ''' <summary>
  ''' Keeps the tree in step with the iGroup table once loading is done. Add puts the group under
  ''' the controller node for its FilerID, swallowing any tree error. Change renames the node, moves
  ''' it under its current controller and copies the new name into MappedTo on the group's LUN rows.
  ''' Delete removes the selected node, which is the group when the delete comes from the context
  ''' menu.
  ''' </summary>
  Public Sub iGroupTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.iGroupRowChangeEvent) Handles myIGroupTable.iGroupRowChanged
    If project.initializing Then Exit Sub
    Select Case e.Action
      Case DataRowAction.Add
        Try
          TreeUtils.AddNodeToTree(e.Row.Name, e.Row.iGroupID, SDS_Globals.NodeType.SDS_IGROUP, e.Row.FilerID, SDS_Globals.NodeType.SDS_LUN_GROUP, TreeViewAdv_iGroups, -1, True)
        Catch ex As Exception  'Don't care
        End Try
      Case DataRowAction.Change
        TreeUtils.ChangeTreeNode(e.Row.iGroupID, SDS_Globals.NodeType.SDS_IGROUP, TreeViewAdv_iGroups, e.Row.Name)
        TreeUtils.MoveNode(e.Row.iGroupID, SDS_Globals.NodeType.SDS_IGROUP, e.Row.FilerID, SDS_Globals.NodeType.SDS_LUN_GROUP, TreeViewAdv_iGroups)

        Dim done As Boolean = False
        Dim lunrow As FilerDataSet.LUNRow
        For Each lunrow In e.Row.GetLUNRows
          lunrow.MappedTo = e.Row.Name
        Next
        If Not done Then
          done = True
        End If
      Case DataRowAction.Delete
        TreeUtils.DeleteTreeNode(TreeViewAdv_iGroups.SelectedNode)
      Case DataRowAction.Commit
        Exit Sub
      Case Else
    End Select
    RaiseEvent Updated(Me, Nothing)
  End Sub

  ''' <summary>
  ''' Runs on RowDeleting, before the row leaves the table, so GetLUNRows can still find the child
  ''' LUN rows. Those rows are unmapped with iGroupID -1 and an empty MappedTo, and if the deleted
  ''' group is loaded in the form, the form is reset to add mode first.
  ''' </summary>
  Public Sub iGroupTable_DeleteHandler(ByVal sender As Object, ByVal e As FilerDataSet.iGroupRowChangeEvent) Handles myIGroupTable.iGroupRowDeleting
    If e.Row.iGroupID = currentRecordID Then
      Button_Clear_Click(sender, e)
    End If


    Dim done As Boolean = False
    Dim lunrow As FilerDataSet.LUNRow
    For Each lunrow In e.Row.GetLUNRows
      lunrow.iGroupID = -1
      lunrow.MappedTo = ""
    Next
    If Not done Then
      done = True
    End If

    RaiseEvent Updated(Me, Nothing)
  End Sub

  ''' <summary>
  ''' Controller nodes live under the cluster node for their ClusterID. Delete removes the selected
  ''' node from its parent and does nothing when nothing is selected.
  ''' </summary>
  Public Sub FilerTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.FilerRowChangeEvent) Handles myControllerTable.FilerRowChanged
    If project.initializing Then Exit Sub
    Select Case e.Action
      Case DataRowAction.Add
        Try
          TreeUtils.AddNodeToTree(e.Row.Hostname, e.Row.FilerID, SDS_Globals.NodeType.SDS_LUN_GROUP, e.Row.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, TreeViewAdv_iGroups, -1, True)
        Catch ex As Exception  'Don't care
        End Try

      Case DataRowAction.Change
        TreeUtils.ChangeTreeNode(e.Row.FilerID, SDS_Globals.NodeType.SDS_LUN_GROUP, TreeViewAdv_iGroups, e.Row.Hostname)

      Case DataRowAction.Delete
        If TreeViewAdv_iGroups.SelectedNode IsNot Nothing Then
          TreeViewAdv_iGroups.SelectedNode.Parent.Nodes.Remove(TreeViewAdv_iGroups.SelectedNode)
        End If

      Case DataRowAction.Commit

      Case Else
    End Select
  End Sub

  ''' <summary>
  ''' Unlike the other table handlers, this one does not check project.initializing, so cluster
  ''' nodes are created during loading. PopulateIGroupTreeViews relies on that, because it looks up
  ''' cluster nodes by ID instead of creating them.
  ''' </summary>
  Public Sub StorageSystemTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowChanged
    Select Case e.Action
      Case DataRowAction.Add
        Try
          TreeUtils.AddNodeToTree(e.Row.ClusterName, e.Row.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, -1, -1, TreeViewAdv_iGroups, -1, True)
        Catch ex As Exception  'Don't care
        End Try

      Case DataRowAction.Change
        TreeUtils.ChangeTreeNode(e.Row.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, TreeViewAdv_iGroups, e.Row.ClusterName)

      Case DataRowAction.Delete
        TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, TreeViewAdv_iGroups)

      Case DataRowAction.Commit

      Case Else
    End Select
  End Sub

  ''' <summary>
  ''' Puts the form back in add mode; the controller, protocol, ALUA and the enabled state of the
  ''' name and controller fields stay as they were.
  ''' </summary>
  Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
    iGroupName = ""
    OSType = ""
    currentRecordID = -1
  End Sub

  ''' <summary>
  ''' Uses the same required fields as UpdateMe, so a click while any of them is empty does nothing.
  ''' </summary>
  Private Sub Button1_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_Save.Click
    If iGroupName <> "" AndAlso OSType <> "" AndAlso Controller <> "" Then
      MakeDataRows()
      RaiseEvent Updated(Me, Nothing)
    End If
  End Sub

  ''' <summary>
  ''' Only iGroup nodes load. currentRecordID is set before the fields so the UpdateMe runs they
  ''' trigger check duplicates in edit mode against this row. ALUA is assigned after OSType because
  ''' the OS change resets ALUA to its default. Save is forced clean at the end because the loaded
  ''' values match the row.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv_iGroups.DoubleClick
    Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.SelectedNode
    Dim iGroupRow As FilerDataSet.iGroupRow

    If tn Is Nothing Then Exit Sub

    If TreeUtils.GetNodeType(tn) = SDS_Globals.NodeType.SDS_IGROUP Then
      iGroupRow = FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(tn))
      currentRecordID = iGroupRow.iGroupID
      iGroupName = iGroupRow.Name
      OSType = iGroupRow.OSType
      Controller = FilerDS.Filer.FindByFilerID(iGroupRow.FilerID).Hostname
      ALUA = iGroupRow.ALUA
      igroupType = iGroupRow.Type

      If iGroupRow.Existing = True Then 'disable edit function to some field or whole record, depends on requirement
        ComboBox_Controller.Enabled = False
        TextBox_iGroupName.Enabled = False
      Else
        ComboBox_Controller.Enabled = True
        TextBox_iGroupName.Enabled = True
      End If
      ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.clean)
    End If
  End Sub


  ''' <summary>
  ''' Handles two kinds of drop, using the node under the mouse as the target: an HBA dropped on an
  ''' iGroup becomes a member row, and an iGroup dropped on a controller node moves the group to
  ''' that controller.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_iGroups.DragDrop
    Dim thisTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
    Dim hostTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
    Dim HBA_ID As Long
    Dim iGroupTreeNodeID As Long
    Dim pointClient As Point = thisTreeView.PointToClient(Control.MousePosition)
    hostTreeNode = thisTreeView.GetNodeAtPoint(pointClient, True)
    iGroupTreeNodeID = TreeUtils.GetNodeID(hostTreeNode)
    ' ItemDrag here starts drags only for iGroup nodes, so HBA nodes reach this handler from a
    ' drag started in another tree; both kinds are read by the TreeNodeAdv type name.
    Dim draggedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
    If TreeUtils.GetNodeType(hostTreeNode) = SDS_Globals.NodeType.SDS_IGROUP Then
      HBA_ID = TreeUtils.GetNodeID(draggedNode)
      MakeiGroupMemberDataRow(iGroupTreeNodeID, HBA_ID)
      'now make the TREE change and they'll reload
    ElseIf TreeUtils.GetNodeType(hostTreeNode) = SDS_Globals.NodeType.SDS_LUN_GROUP Then
      'moving an iGroup
      Dim performMove As Boolean = False
      ' If the group has mapped LUNs, the move goes ahead only after OK, and every IGroupMappedLUN
      ' row for the group is deleted first; Cancel leaves everything unchanged.
      If FilerDS.IGroupMappedLUN.Select("iGroupId = " & TreeUtils.GetNodeID(draggedNode)).Length > 0 Then
        If MsgBox("LUN is mapped to this iGroup, and moving the igroup will remove all those mapping, Are you sure to continue", MsgBoxStyle.OkCancel, "LUN Mapping with iGroup") = MsgBoxResult.Ok Then
          For Each iGroupMaplunRow As IGroupMappedLUNRow In FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(draggedNode)).GetiGroupMappedLUNRows
            iGroupMaplunRow.Delete()
          Next
          performMove = True
        Else
          performMove = False
        End If
      Else
        performMove = True
      End If

      If performMove = True Then
        ' The old FilerID and name are captured before the row changes so the LUN query below
        ' still finds LUNs on the old controller.
        Dim filerID As Integer = FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(draggedNode)).FilerID
        Dim iGroupName As String = FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(draggedNode)).Name
        Dim iGroupRow As iGroupRow = FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(draggedNode))
        iGroupRow.BeginEdit()
        ' The target node's ID is the FilerID, because controller nodes are keyed by FilerID;
        ' EndEdit raises Change, which moves the tree node and rewrites MappedTo on the group's
        ' LUN rows.
        iGroupRow.FilerID = TreeUtils.GetNodeID(hostTreeNode)
        iGroupRow.EndEdit()

        FilerDS.iGroup.AcceptChanges()
        Dim lunrow As FilerDataSet.LUNRow
        ' LUNs on the old controller still mapped by name are then unmapped; for example, moving
        ' "db" from controller 2 to 4 clears MappedTo on rows with FilerId 2 and MappedTo 'db'.
        For Each lunrow In FilerDS.LUN.Select("FilerId = " & filerID & " And MappedTo = '" & Replace(iGroupName, "'", "''") & "'")
          lunrow.BeginEdit()
          lunrow.MappedTo = ""
          lunrow.EndEdit()
          lunrow.AcceptChanges()
        Next

        RaiseEvent Updated(Me, Nothing)
      End If
    End If

  End Sub


  ''' <summary>
  ''' Runs on every DragEnter and DragOver because the target changes as the mouse moves. The effect
  ''' starts as None and becomes Copy only for an HBA over an iGroup, or Move only for an iGroup
  ''' over a controller node; any exception leaves None.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_DragEnterAndOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv_iGroups.DragOver, TreeViewAdv_iGroups.DragEnter
    Dim destTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
    e.Effect = DragDropEffects.None
    Try
      Dim srcNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
      Dim srcTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv
      If srcNode IsNot Nothing AndAlso TreeUtils.GetNodeType(srcNode) = SDS_Globals.NodeType.SDS_HBA Then  'HBA node - add it to an iGroup
        srcTreeView = srcNode.TreeView
        If isDroppable(destTreeView, SDS_Globals.NodeType.SDS_IGROUP) Then
          e.Effect = DragDropEffects.Copy
        End If
      ElseIf srcNode IsNot Nothing AndAlso TreeUtils.GetNodeType(srcNode) = SDS_Globals.NodeType.SDS_IGROUP Then
        srcTreeView = srcNode.TreeView
        If isDroppable(destTreeView, SDS_Globals.NodeType.SDS_LUN_GROUP) Then
          e.Effect = DragDropEffects.Move
        End If
      End If


    Catch ex As Exception  'Don't care
    End Try
  End Sub

  ''' <summary>
  ''' Hit-tests the current screen mouse position, converted to tree client coordinates, and is True
  ''' only when a node of the required type is under it.
  ''' </summary>
  Private Function isDroppable(ByVal destTreeview As Syncfusion.Windows.Forms.Tools.TreeViewAdv, ByVal destNodeType As SDS_Globals.NodeType) As Boolean
    Dim destTN As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
    isDroppable = False
    Dim pointClient As Point = destTreeview.PointToClient(Control.MousePosition)
    destTN = destTreeview.GetNodeAtPoint(pointClient, True)
    If destTN IsNot Nothing AndAlso TreeUtils.GetNodeType(destTN) = destNodeType Then
      Return True
    End If
    Return False
  End Function


  ''' <summary>
  ''' A new menu is built on each right-click, with one item chosen by the clicked node's type from
  ''' its Tag plus Expand All. Empty space gets a generic NodeInfo, so only Expand All appears. The
  ''' item handlers act on SelectedNode, which a right-click on a node sets to that node.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_iGroups.MouseUp
    If e.Button = Windows.Forms.MouseButtons.Right Then
      Dim Menu_ContextMenu As New ContextMenu
      Dim pointTree As Point = New Point(e.X, e.Y)
      Dim pointWindow As Point
      Dim treeViewNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
      Dim nodeInfo As TreeUtils.NodeInfo

      treeViewNode = TreeViewAdv_iGroups.GetNodeAtPoint(pointTree)

      If treeViewNode Is Nothing Then
        nodeInfo = New TreeUtils.NodeInfo(SDS_Globals.NodeType.SDS_GENERIC_OBJECT, 0)
      Else
        nodeInfo = treeViewNode.Tag
        TreeViewAdv_iGroups.SelectedNode = treeViewNode
      End If

      ' Show positions the menu relative to this control, so the tree point goes to screen
      ' coordinates and then to this control's client coordinates.
      pointWindow = TreeViewAdv_iGroups.PointToScreen(pointTree)
      pointWindow = Me.PointToClient(pointWindow)
      Menu_ContextMenu.MenuItems.Clear()

      Select Case nodeInfo.Type
        Case SDS_Globals.NodeType.SDS_LUN_GROUP
          Menu_ContextMenu.MenuItems.Add("Add iGroup", New System.EventHandler(AddressOf add_igroup_via_menu_handler))
        Case SDS_Globals.NodeType.SDS_IGROUP
          Menu_ContextMenu.MenuItems.Add("Delete iGroup", New System.EventHandler(AddressOf rm_igroup_via_menu_handler))
        Case SDS_Globals.NodeType.SDS_IGROUP_MEMBER
          Menu_ContextMenu.MenuItems.Add("Remove HBA From iGroup", New System.EventHandler(AddressOf rm_igroupmember_via_menu_handler))
      End Select

      Menu_ContextMenu.MenuItems.Add("Expand All", New System.EventHandler(AddressOf ExpandAll))
      Menu_ContextMenu.Show(Me, pointWindow)
    End If
  End Sub

  ''' <summary>
  ''' Selects the controller whose hostname is the node text and clears the form into add mode, with
  ''' name and controller unlocked even if an Existing row was loaded before.
  ''' </summary>
  Public Sub add_igroup_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.SelectedNode

    Controller = tn.Text
    iGroupName = ""
    OSType = ""

    currentRecordID = -1

    ComboBox_Controller.Enabled = True
    TextBox_iGroupName.Enabled = True
  End Sub


  Public Sub rm_igroupmember_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.SelectedNode
    Dim iGroupMemberId As Long = TreeUtils.GetNodeID(tn)
    Dim iGroupMember As iGroupMemberRow

    ' Deleting raises RowChanged with Delete, whose handler removes the member node by ID;
    ' AcceptChanges then removes the row for good.
    iGroupMember = FilerDS.iGroupMember.FindByiGroupMemberID(iGroupMemberId)
    If iGroupMember IsNot Nothing Then
      iGroupMember.Delete()
      FilerDS.iGroupMember.AcceptChanges()
    End If

    tn.Remove()
  End Sub

  Public Sub rm_igroup_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.SelectedNode

    ' Delete first raises RowDeleting, which unmaps the group's LUNs and clears the form if the
    ' group is loaded, then RowChanged with Delete.
    Dim igroupRow As iGroupRow = FilerDS.iGroup.FindByiGroupID(TreeUtils.GetNodeID(tn))
    igroupRow.Delete()
    FilerDS.iGroup.AcceptChanges()

    tn.Remove()

  End Sub

  Public Sub add_hba_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Leaves showing HBAs to whatever handles ShowHBAs.
    RaiseEvent ShowHBAs(Me, Nothing)
  End Sub

  Public Sub ExpandAll(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.SelectedNode
    If tn IsNot Nothing Then tn.ExpandAll()
  End Sub


  ''' <summary>
  ''' After loading, adds member nodes under their iGroup node, named by helper.MakeHBAFullName and
  ''' sorted ascending. Changes rename the node to HBADescription and deletes remove it by ID.
  ''' </summary>
  Private Sub myIGroupMemberTable_iGroupMemberRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.iGroupMemberRowChangeEvent) Handles myIGroupMemberTable.iGroupMemberRowChanged
    If project.initializing Then Exit Sub
    Select Case e.Action
      Case DataRowAction.Add
        Dim newTreeNode As New Syncfusion.Windows.Forms.Tools.TreeNodeAdv(helper.MakeHBAFullName(e.Row.HBA_ID))
        newTreeNode.Tag = New TreeUtils.NodeInfo(SDS_Globals.NodeType.SDS_IGROUP_MEMBER, e.Row.iGroupMemberID)
        Dim groupTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.iGroupID, SDS_Globals.NodeType.SDS_IGROUP, TreeViewAdv_iGroups.Root, True)
        groupTreeNode.Nodes.Add(newTreeNode)
        groupTreeNode.SortOrder = SortOrder.Ascending
        groupTreeNode.Sort()
      Case DataRowAction.Change
        TreeUtils.ChangeTreeNode(e.Row.iGroupMemberID, SDS_Globals.NodeType.SDS_IGROUP_MEMBER, TreeViewAdv_iGroups, e.Row.HBADescription)
      Case DataRowAction.Delete
        TreeUtils.DeleteTreeNodeByID(e.Row.iGroupMemberID, SDS_Globals.NodeType.SDS_IGROUP_MEMBER, TreeViewAdv_iGroups)
      Case DataRowAction.Commit
        Exit Sub
      Case Else
    End Select
    RaiseEvent Updated(Me, Nothing)
  End Sub

  Private Sub TextBox_iGroupName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_iGroupName.TextChanged
    UpdateMe()
  End Sub

  Private Sub RadioButton_FCP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_FCP.CheckedChanged
    UpdateMe()
		' Both radios raise CheckedChanged on a switch, so UpdateMe runs twice; the ALUA box is
		' shown only while FC is chosen.
		CheckBox_ALUA.Visible = RadioButton_FCP.Checked ' ALUA checkbox only visible when FC-protocol is selected
  End Sub

  Private Sub RadioButton_iSCSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_iSCSI.CheckedChanged
    UpdateMe()
		CheckBox_ALUA.Visible = Not RadioButton_iSCSI.Checked
  End Sub

  Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Controller.SelectedIndexChanged
    UpdateMe()
  End Sub

  Private Sub ComboBox_OSType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_OSType.SelectedIndexChanged
    UpdateMe()
    ' UpdateMe runs before the ALUA default is applied, so picking "vmware" checks ALUA and
    ' picking "windows" clears it without the Save state being recomputed for that change.
    SetDefaultSettingsForALUA()
  End Sub

  ''' <summary>
  ''' Sets the tree's single tooltip to describe the node under the mouse. Clusters and controllers
  ''' show type and name, iGroups show their member count, and members show the HBA address when
  ''' both the HBA row and its address exist.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_iGroups.MouseMove
    Dim nodeInfo As TreeUtils.NodeInfo

    'implementation for displaying tooltips for filer, cluster nodes and HBA

    Dim currNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv_iGroups.GetNodeAtPoint(e.X, e.Y)

    If currNode Is Nothing Then Exit Sub

    nodeInfo = currNode.Tag

    If currNode Is Nothing Then Exit Sub

    If currNode IsNot oldNode Then
      oldNode = currNode

      ' The tooltip is switched off while its text is replaced and switched back on at the end.
      If ToolTip1 IsNot Nothing And ToolTip1.Active Then
        ToolTip1.Active = False
      End If

      Dim nodeType As SDS_Globals.NodeType = TreeUtils.GetNodeType(currNode)

      If nodeType = SDS_Globals.NodeType.SDS_CLUSTER Then
        ToolTip1.SetToolTip(TreeViewAdv_iGroups, String.Format(nodeInfo.TypeString & ": " & currNode.Text))
      ElseIf nodeType = SDS_Globals.NodeType.SDS_LUN_GROUP Then
        ToolTip1.SetToolTip(TreeViewAdv_iGroups, String.Format(nodeInfo.TypeString & ": " & currNode.Text))
      ElseIf nodeType = SDS_Globals.NodeType.SDS_IGROUP Then
        ' The initiator count is the number of iGroupMember rows whose iGroupID matches the node.
        ToolTip1.SetToolTip(TreeViewAdv_iGroups, "iGroup: " & currNode.Text & vbLf & "Initiator Count: " & FilerDS.iGroupMember.Select("iGroupID = " & TreeUtils.GetNodeID(currNode)).Length)
      ElseIf nodeType = SDS_Globals.NodeType.SDS_IGROUP_MEMBER Then
        Dim iGroupMemberRow As iGroupMemberRow = FilerDS.iGroupMember.FindByiGroupMemberID(TreeUtils.GetNodeID(currNode))
        If iGroupMemberRow IsNot Nothing Then
          If Not iGroupMemberRow.IsHBA_IDNull Then
            Dim HBArow As HBARow = FilerDS.HBA.FindByHBA_ID(iGroupMemberRow.HBA_ID)
            If HBArow IsNot Nothing Then
              If Not HBArow.IsAddressNull Then
                ToolTip1.SetToolTip(TreeViewAdv_iGroups, "iGroup Member: " & currNode.Text & vbLf & "Initator Address: " & HBArow.Address)
              End If
            End If
          End If
        End If
      End If
      ToolTip1.Active = True
    End If
  End Sub

  'this needs to be called to prevent a scenario as below
  'iGroup ALUA options doesn't get set by default when os type is hpux,aix,xen,linux,vmware
  'When the user selects an OSType in the igroup form, ALUA is checked for hpux, aix, linux, xen and vmware;
  'all other OS types reset ALUA to false.
  Public Sub SetDefaultSettingsForALUA()
    If OSType = "hpux" OrElse OSType = "aix" OrElse OSType = "linux" OrElse OSType = "xen" OrElse OSType = "vmware" Then
      CheckBox_ALUA.Checked = True
    Else
      CheckBox_ALUA.Checked = False
    End If

  End Sub

  ''' <summary>
  ''' Click fires only on user input, so programmatic changes by the ALUA setter or
  ''' SetDefaultSettingsForALUA do not call UpdateMe.
  ''' </summary>
  Private Sub CheckBox_ALUA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_ALUA.Click
    UpdateMe()
  End Sub

  ''' <summary>
  ''' e.Item is an array of the dragged nodes and only the first is used; only iGroup nodes start a
  ''' drag, offering Move or Copy so DragEnterAndOver can pick one.
  ''' </summary>
  Private Sub TreeViewAdv_iGroups_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewAdv_iGroups.ItemDrag
    Dim thisTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)
    Dim treeNodeArray() As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
    treeNodeArray = TryCast(e.Item, Syncfusion.Windows.Forms.Tools.TreeNodeAdv())
    Dim draggedNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = treeNodeArray(0)
    If TreeUtils.GetNodeType(draggedNode) = SDS_Globals.NodeType.SDS_IGROUP Then
      Dim dde As DragDropEffects = thisTreeView.DoDragDrop(draggedNode, DragDropEffects.Move Or DragDropEffects.Copy)
    End If
  End Sub

  Private Sub myStorageSystemTable_StorageSystemRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowDeleting
    ' Removes the cluster node while the row is still readable, before the delete completes.
    TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, TreeViewAdv_iGroups)
  End Sub

  ''' <summary>
  ''' Builds the tree once loading ends, then sorts it ascending from the root with children
  ''' included, because nodes are added unsorted.
  ''' </summary>
  Public Sub ProjectInitDone()
    Dim stopWatch As New Stopwatch()
    stopWatch.Start()

    PopulateIGroupTreeViews()

    Me.TreeViewAdv_iGroups.Root.SortOrder = SortOrder.Ascending
    Me.TreeViewAdv_iGroups.SortWithChildNodes = True
    Me.TreeViewAdv_iGroups.Root.Sort()
    stopWatch.Stop()
  End Sub

  ''' <summary>
  ''' Fills each cluster node found by ClusterID with controller, iGroup and member nodes. Existing
  ''' children are cleared first, so a second run does not duplicate them. BeginEdit and EndEdit
  ''' bracket the bulk insert, and every node is added with SortOrder.None because ProjectInitDone
  ''' sorts the whole tree afterwards.
  ''' </summary>
  Private Sub PopulateIGroupTreeViews()
		Me.TreeViewAdv_iGroups.BeginEdit()
		Dim clusterTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
		Dim hostTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv
		Dim iGroupTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv

		For Each clusterRow As StorageSystemRow In FilerDS.StorageSystem.Rows
			clusterTreeNode = TreeUtils.FindTreeNodeByID(clusterRow.ClusterID, SDS_Globals.NodeType.SDS_CLUSTER, TreeViewAdv_iGroups.Root, True)
			clusterTreeNode.Nodes.Clear()
			For Each filerRow As FilerRow In clusterRow.GetFilerRows
				hostTreeNode = TreeUtils.AddNodeToTree(filerRow.Hostname, filerRow.FilerID, SDS_Globals.NodeType.SDS_LUN_GROUP, clusterTreeNode, 0, SortOrder.None)
				For Each iGroupRow As iGroupRow In filerRow.GetiGroupRows()
					iGroupTreeNode = TreeUtils.AddNodeToTree(iGroupRow.Name, iGroupRow.iGroupID, SDS_Globals.NodeType.SDS_IGROUP, hostTreeNode, -1, SortOrder.None)
					For Each iGroupMemberRow As iGroupMemberRow In iGroupRow.GetiGroupMemberRows()
						Dim memberName = helper.MakeHBAFullName(iGroupMemberRow.HBA_ID)
						TreeUtils.AddNodeToTree(memberName, iGroupMemberRow.iGroupMemberID, SDS_Globals.NodeType.SDS_IGROUP_MEMBER, iGroupTreeNode, -1, SortOrder.None)
					Next
				Next
			Next
		Next
		Me.TreeViewAdv_iGroups.EndEdit()


	End Sub


End Class
