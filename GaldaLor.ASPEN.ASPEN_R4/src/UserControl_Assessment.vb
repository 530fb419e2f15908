Imports CalreRix.SDS_Globals.NodeType
Imports CalreRix.SDS_Globals

Imports Syncfusion.Windows.Forms.Tools
Imports System.Data
Imports CalreRix

''' <summary>
''' Lets a planner edit application records and link storage containers to them, keeping a tree, the
''' form fields and the project's error list in step with the filer dataset. Edits flow from the
''' form through MakeDataRows into the Application table, and that table's row events then add,
''' rename or remove tree nodes, so the tree follows data changes rather than the UI actions
''' themselves. Drag and drop onto an application node creates ApplicationStorage rows, whose Add
''' event inserts the child node and reruns the allocation check that adds or clears a warning in
''' the error list. SetProject must run before any handler touches FilerDS, and currentRecordID ties
''' the form to the row being edited.
''' </summary>
Public Class UserControl_Assessment
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' ID of the application row loaded into the form; -1 means the form holds a new, unsaved
    ''' application, which switches MakeDataRows, UpdateMe and the Save click between their add and
    ''' update paths.
    ''' </summary>
    Private currentRecordID As Int64 = -1
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below follow whichever tables SetProject assigns;
    ''' reassigning a field unhooks the handlers from the previous project's table.
    ''' </summary>
    Private WithEvents myAppTable As FilerDataSet.ApplicationDataTable
    Private WithEvents myAggrTable As FilerDataSet.AggregateDataTable
    Private WithEvents myFlexVolTable As FilerDataSet.FlexVolDataTable
    Private WithEvents myLunTable As FilerDataSet.LUNDataTable
    Private WithEvents myQtreeTable As FilerDataSet.QtreeDataTable
    Private WithEvents myAppStorageTable As FilerDataSet.ApplicationStorageDataTable

    ''' <summary>
    ''' Raised on double-click of a container node so the host can open the matching editor; each
    ''' event carries the node's ID.
    ''' </summary>
    Public Event ShowAggr(ByVal sender As Object, ByVal e As ShowAggrEventArgs)
    Public Event ShowLUN(ByVal sender As Object, ByVal e As ShowLUNEventArgs)
    Public Event ShowQtree(ByVal sender As Object, ByVal e As ShowQtreeEventArgs)
    Public Event ShowFlexVol(ByVal sender As Object, ByVal e As ShowFlexvolEventArgs)
    ''' <summary>
    ''' Raised on a single click of an aggregate, volume or LUN node, carrying the ID and a panel
    ''' type.
    ''' </summary>
    Public Event ShowSummaryPanel(ByVal sender As Object, ByVal e As ShowSummaryPanelEventArgs)
    ''' <summary>
    ''' Raised after a save or a drop so the host can refresh views that depend on application data.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Last tooltip text set by the mouse-move handler, compared with the new text so the tooltip
    ''' is only reset when the hovered content changes.
    ''' </summary>
    Dim oldTip As String = ""

    ''' <summary>
    ''' Shared project error list; application warnings in it are keyed by id = AppID and ObjectType
    ''' 'Application', which the rename, delete and allocation code all rely on.
    ''' </summary>
    ReadOnly Property errDS() As ErrorList
        Get
            Return project.ErrDS
        End Get
    End Property

    Property AppName() As String
        Get
            ' Trimmed, so a name of only spaces reads as empty and keeps the Save button disabled.
            Return TextBox_AppName.Text.Trim
        End Get
        Set(ByVal value As String)
            TextBox_AppName.Text = value
        End Set
    End Property

    Property protocol() As String
        Get
            ' Returns Nothing when no item is selected; in Visual Basic a Nothing string compares
            ' equal to "", so UpdateMe treats that as a missing protocol.
            Return ComboBox_Protocol.SelectedItem
        End Get
        Set(ByVal value As String)
            ComboBox_Protocol.SelectedItem = value
        End Set
    End Property

    Property unit() As String
        Get
            Return ComboBox_Unit.SelectedItem
        End Get
        Set(ByVal value As String)
            ComboBox_Unit.SelectedItem = value
        End Set
    End Property

    Property reqSize() As Int64
        Get
            ' A blank text yields -1 rather than the last Value, so UpdateMe's reqSize <= 0 test
            ' disables saving while the field is cleared.
            If NumericUpDown_Size.Text = "" Then
                Return -1
            Else
                Return Convert.ToInt64(NumericUpDown_Size.Value)
            End If
        End Get
        Set(ByVal value As Int64)
            ' Setting Value outside the control's range raises ArgumentOutOfRangeException; the
            ' designer limits size to 0 through 99999, so a stored size of 100000 would fail here
            ' during Populate.
            NumericUpDown_Size.Value = value
        End Set
    End Property

    Property numberOfSnapshot() As Int64
        Get
            ' Snapshots share the 0 through 99999 range set in the designer, and zero is accepted
            ' as a valid count.
            Return Convert.ToInt64(NumericUpDown1.Value)
        End Get
        Set(ByVal value As Int64)
            NumericUpDown1.Value = value
        End Set
    End Property

    Property changeRate() As Int64
        Get
            Return Convert.ToInt64(NumericUpDown_ChangeRate.Value)
        End Get
        Set(ByVal value As Int64)
            ' The designer sets no Maximum on this control, so the NumericUpDown default of 100
            ' applies, matching the percent label beside it.
            NumericUpDown_ChangeRate.Value = value
        End Set
    End Property

    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        ' FilerDS is read right after the base call, so the base must have taken the new project
        ' first.
        MyBase.SetProject(proj)
        myAppTable = FilerDS.Application
        myAggrTable = FilerDS.Aggregate
        myFlexVolTable = FilerDS.FlexVol
        myLunTable = FilerDS.LUN
        myQtreeTable = FilerDS.Qtree
        myAppStorageTable = FilerDS.ApplicationStorage
    End Sub

    ''' <summary>
    ''' Fills the fields before setting currentRecordID, so the change handlers fired by each setter
    ''' still compare against the previously loaded record while the form is filling.
    ''' </summary>
    Public Sub Populate(ByVal appRow As FilerDataSet.ApplicationRow)
        AppName = appRow.AppName
        protocol = appRow.Protocol
        reqSize = appRow.StorageReqSize
        ' The stored unit is turned into a combo label with GetBase2UnitLabel; MakeDataRows and
        ' UpdateMe convert back with GetBase10UnitLabel, so both directions must stay matched for
        ' the no-change test in UpdateMe to hold.
        unit = ASPEN_Util.GetBase2UnitLabel(appRow.Unit)
        numberOfSnapshot = appRow.NumOfSnapshot
        changeRate = appRow.EstChangeRate
        currentRecordID = appRow.AppID
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Writes the form fields into the Application table, creating a row when currentRecordID is -1
    ''' and editing the existing row otherwise, then commits at once so the dataset holds no pending
    ''' application changes.
    ''' </summary>
    Public Sub MakeDataRows()
        Dim appRow As FilerDataSet.ApplicationRow
        If currentRecordID < 0 Then
            appRow = FilerDS.Application.NewApplicationRow
        Else
            appRow = FilerDS.Application.FindByAppID(currentRecordID)
            ' BeginEdit defers the change notification until EndEdit, so the table raises one
            ' Change event for the whole edit instead of one per field.
            appRow.BeginEdit()
        End If

        appRow.AppName = AppName
        appRow.Protocol = protocol
        appRow.StorageReqSize = reqSize
        appRow.Unit = ASPEN_Util.GetBase10UnitLabel(unit)
        appRow.NumOfSnapshot = numberOfSnapshot
        appRow.EstChangeRate = changeRate

        If currentRecordID < 0 Then
            ' Adding raises ApplicationRowChanged with Add, which is what inserts the
            ' application's tree node; AcceptChanges then commits the whole table.
            FilerDS.Application.AddApplicationRow(appRow)
            FilerDS.Application.AcceptChanges()
        Else
            appRow.EndEdit()
            appRow.AcceptChanges()
        End If

        ' Reads back the ID the table holds for the row, so a second Save updates this row instead
        ' of adding another.
        currentRecordID = appRow.AppID
        ' Passing True also reruns the allocation check, so a changed required size immediately
        ' adds or clears the warning; the button ends as UpdateDisable because the form now
        ' matches the row.
        UpdateMe(True)
    End Sub

    ''' <summary>
    ''' Sets the Save button in passes that each override the previous one: add or update by record
    ''' state, disabled when a required field is missing, and disabled when nothing differs from the
    ''' stored row. Example: editing app 7 stored as 100 with its unit unchanged, retyping 100 keeps
    ''' every field equal, so the button ends as UpdateDisable.
    ''' </summary>
    Public Sub UpdateMe(Optional ByVal checkReqSize As Boolean = False)
        If currentRecordID < 0 Then
            ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.AddNew)
        Else
            ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.Update)
        End If

        ' Snapshots and change rate may be zero; only name, protocol, a size above zero and a unit
        ' are required.
        If AppName = "" Or protocol = "" Or reqSize <= 0 Or unit = "" Then
            ASPEN_Util.UpdateSaveButton(Button1_Save, IIf((currentRecordID < 0), ASPEN_Util.SaveMode.AddDisable, ASPEN_Util.SaveMode.UpdateDisable))
        End If

        If currentRecordID >= 0 Then
            Dim appRow As FilerDataSet.ApplicationRow
            appRow = FilerDS.Application.FindByAppID(currentRecordID)

            If Not appRow Is Nothing Then
                ' The unit is compared after the same conversion MakeDataRows applies when storing
                ' it; without it an unchanged unit would always look edited.
                If appRow.AppName = AppName _
                AndAlso appRow.Protocol = protocol _
                AndAlso appRow.StorageReqSize = reqSize _
                AndAlso appRow.NumOfSnapshot = numberOfSnapshot _
                AndAlso appRow.EstChangeRate = changeRate _
                AndAlso appRow.Unit = ASPEN_Util.GetBase10UnitLabel(unit) Then
                    ASPEN_Util.UpdateSaveButton(Button1_Save, ASPEN_Util.SaveMode.UpdateDisable)
                End If
            End If

            ' Only saves request this check; field edits call UpdateMe without it, so typing never
            ' touches the error list.
            If checkReqSize Then
                checkApplicationAllocation(currentRecordID)
            End If
        End If

    End Sub

    ''' <summary>
    ''' On project close the tree is emptied and the form returns to the new-application state, so
    ''' nothing from the closed project stays visible or editable.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        If Not Me.TreeViewAdv1.Root Is Nothing Then
            Me.TreeViewAdv1.Nodes.Clear()
        End If
        resetForm()
    End Sub

    ''' <summary>
    ''' Mirrors Application table changes into the tree: an Add creates a top-level node with parent
    ''' -1, and a Change renames the node and copies the new name onto its error rows.
    ''' </summary>
    Public Sub AppTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.ApplicationRowChangeEvent) Handles myAppTable.ApplicationRowChanged
        Select Case e.Action
            Case System.Data.DataRowAction.Add
                ' Any exception while adding the node is caught and ignored, which leaves the row
                ' saved but absent from the tree.
                Try
                    TreeUtils.AddNodeToTree(e.Row.AppName, e.Row.AppID, APP, -1, -1, Me.TreeViewAdv1)
                Catch ex As Exception

                End Try
            Case System.Data.DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.AppID, APP, Me.TreeViewAdv1, e.Row.AppName)
                ' Modify error list
                Dim lrs() As ErrorList.ListRow = errDS.List.Select("id=" & e.Row.AppID & " and ObjectType='Application'")
                If lrs.Length > 0 Then
                    Dim changed As Boolean = False
                    For Each lr As ErrorList.ListRow In lrs
                        If e.Row.AppName <> lr.ObjectName Then
                            lr.ObjectName = e.Row.AppName
                            If Not changed Then changed = True
                        End If
                    Next
                    If changed Then
                        errDS.List.AcceptChanges()
                    End If
                End If
            Case System.Data.DataRowAction.Delete
            Case System.Data.DataRowAction.Commit
        End Select

    End Sub

    ''' <summary>
    ''' Runs on ApplicationRowDeleting, before the row is removed, so e.Row fields are still
    ''' readable. When the deleted application is the one in the form, the form is reset; its
    ''' error rows and tree node are removed in every case.
    ''' </summary>
    Public Sub AppTable_DeleteHandler(ByVal sender As Object, ByVal e As FilerDataSet.ApplicationRowChangeEvent) Handles myAppTable.ApplicationRowDeleting
        If e.Row.AppID = currentRecordID Then
            Me.resetForm()
        End If

        Dim lrs() As ErrorList.ListRow = errDS.List.Select("id =" & e.Row.AppID & " and ObjectType='Application'")

        If lrs.Length > 0 Then
            For Each lr As ErrorList.ListRow In lrs
                lr.Delete()
            Next

            errDS.List.AcceptChanges()
        End If

        TreeUtils.DeleteTreeNodeByID(e.Row.AppID, APP, Me.TreeViewAdv1)
    End Sub

    ''' <summary>
    ''' Container renames reach the tree through this and the three handlers below; each rebuilds
    ''' the full display path with createNodeName and retitles the node found by ID and type. Only
    ''' Change actions are handled, because linking a container to an application arrives through
    ''' ApplicationStorage.
    ''' </summary>
    Public Sub AggrTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.AggregateRowChangeEvent) Handles myAggrTable.AggregateRowChanged

        If e.Action = DataRowAction.Change Then
            Dim nodeName = createNodeName(AGGREGATE, e.Row)
            TreeUtils.ChangeTreeNode(e.Row.AggregateID, AGGREGATE, Me.TreeViewAdv1, nodeName)
        End If

    End Sub

    Public Sub VolTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.FlexVolRowChangeEvent) Handles myFlexVolTable.FlexVolRowChanged
        If e.Action = DataRowAction.Change Then
            Dim nodeName = createNodeName(FLEXVOL, e.Row)
            TreeUtils.ChangeTreeNode(e.Row.FlexVolID, FLEXVOL, Me.TreeViewAdv1, nodeName)
        End If
    End Sub


    Public Sub LunTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.LUNRowChangeEvent) Handles myLunTable.LUNRowChanged
        If e.Action = DataRowAction.Change Then
            Dim nodeName = createNodeName(LUN, e.Row)
            TreeUtils.ChangeTreeNode(e.Row.LUNID, LUN, Me.TreeViewAdv1, nodeName)
        End If
    End Sub

    Public Sub QtreeTable_ChangeHandler(ByVal sender As Object, ByVal e As FilerDataSet.QtreeRowChangeEvent) Handles myQtreeTable.QtreeRowChanged
        If e.Action = DataRowAction.Change Then
            Dim nodeName = createNodeName(QTREE, e.Row)
            TreeUtils.ChangeTreeNode(e.Row.QtreeID, QTREE, Me.TreeViewAdv1, nodeName)
        End If
    End Sub

    ''' <summary>
    ''' Removing an ApplicationStorage row removes the tree node found by the container's ID and
    ''' type.
    ''' </summary>
    Public Sub AppStorageTable_DeleteHandler(ByVal sender As Object, ByVal e As FilerDataSet.ApplicationStorageRowChangeEvent) Handles myAppStorageTable.ApplicationStorageRowDeleting
        TreeUtils.DeleteTreeNodeByID(e.Row.ContainerID, e.Row.ContainerType, Me.TreeViewAdv1)
    End Sub

    ''' <summary>
    ''' On Add only, looks up the linked container's row by type, builds its display name and adds
    ''' it under the application node, parent AppID of type APP, then rechecks that application's
    ''' allocation. An unmatched type or a missing container row leaves containerRow as Nothing and
    ''' nothing is added.
    ''' </summary>
    Public Sub AppStorageTable_AddHandler(ByVal sender As Object, ByVal e As FilerDataSet.ApplicationStorageRowChangeEvent) Handles myAppStorageTable.ApplicationStorageRowChanged
        If e.Action = DataRowAction.Add Then
            Dim nodename As String
            Dim containerRow As DataRow = Nothing

            Select Case e.Row.ContainerType
                Case AGGREGATE
                    containerRow = FilerDS.Aggregate.FindByAggregateID(e.Row.ContainerID)
                Case FLEXVOL
                    containerRow = FilerDS.FlexVol.FindByFlexVolID(e.Row.ContainerID)
                Case QTREE
                    containerRow = FilerDS.Qtree.FindByQtreeID(e.Row.ContainerID)
                Case LUN
                    containerRow = FilerDS.LUN.FindByLUNID(e.Row.ContainerID)
            End Select
            If Not containerRow Is Nothing Then
                nodename = createNodeName(e.Row.ContainerType, containerRow)
                TreeUtils.AddNodeToTree(nodename, e.Row.ContainerID, e.Row.ContainerType, e.Row.AppID, APP, Me.TreeViewAdv1)
                checkApplicationAllocation(e.Row.AppID)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to new-application mode; clearing currentRecordID makes the next Save add
    ''' rather than update. Each setter raises its control's change event, so UpdateMe runs several
    ''' times here.
    ''' </summary>
    Private Sub resetForm()
        Me.AppName = ""
        Me.protocol = ""
        Me.changeRate = 0
        Me.reqSize = 0
        Me.numberOfSnapshot = 0
        currentRecordID = -1
    End Sub

    ''' <summary>
    ''' Re-evaluates the button first so a click arriving while its state is stale cannot save
    ''' incomplete or unchanged data.
    ''' </summary>
    Private Sub Button1_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1_Save.Click
        UpdateMe()

        If Not Me.Button1_Save.Enabled Then Exit Sub

        ' With a non-empty name that fails IsValidCustProjName, Retry refocuses and selects the
        ' name, and Cancel also ends without saving because the save path sits in the Else branch.
        If AppName <> "" And Not ASPEN_Util.IsValidCustProjName(AppName) Then
            If MsgBox("Invalid Application Name", _
                      CType(MsgBoxStyle.RetryCancel + MsgBoxStyle.Exclamation, MsgBoxStyle), _
                      "Invalid Name") = MsgBoxResult.Retry Then
                TextBox_AppName.Focus()
                TextBox_AppName.SelectAll()
                Exit Sub
            End If
        Else
            If currentRecordID < 0 Then
                ' Duplicates are only checked when adding; single quotes are doubled for the
                ' DataTable filter, so O'Brien becomes appName = 'O''Brien'. The error icon stays
                ' until the name text changes.
                If AppName <> "" AndAlso FilerDS.Application.Select("appName = '" & Me.AppName.Replace("'", "''") & "'").Length > 0 Then
                    Me.ErrorProvider1.SetError(Me.TextBox_AppName, "Duplicate Application Name on this Controller")
                    Exit Sub
                End If
            End If

            MakeDataRows()

            RaiseEvent Updated(Me, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' A single click raises ShowSummaryPanel for aggregate, volume and LUN nodes; application and
    ''' qtree nodes raise nothing because be stays Nothing.
    ''' </summary>
    Private Sub TreeViewAdv1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.Click


        Dim selected_node As TreeNodeAdv = TreeViewAdv1.SelectedNode
        If selected_node Is Nothing Then
            Exit Sub
        End If

        ' The node's Tag must hold a TreeUtils.NodeInfo; its Type picks the panel and its NodeID
        ' is passed on.
        Dim ni As TreeUtils.NodeInfo = CType(selected_node.Tag, TreeUtils.NodeInfo)
        Dim ntype As Integer = CType(selected_node.Tag, TreeUtils.NodeInfo).Type
        Dim toPassId As Int64 = CType(selected_node.Tag, TreeUtils.NodeInfo).NodeID

        Dim be As ShowSummaryPanelEventArgs = Nothing
        Select Case ntype
            Case AGGREGATE
                be = New ShowSummaryPanelEventArgs(toPassId, ShowSummaryPanelEventArgs.SummaryPanelType.Aggregate)
            Case FLEXVOL
                be = New ShowSummaryPanelEventArgs(toPassId, ShowSummaryPanelEventArgs.SummaryPanelType.Volume)
            Case LUN
                be = New ShowSummaryPanelEventArgs(toPassId, ShowSummaryPanelEventArgs.SummaryPanelType.LUN)
        End Select

        If Not be Is Nothing Then
            RaiseEvent ShowSummaryPanel(e, be)
        End If

    End Sub

    ''' <summary>
    ''' Double-click on an application loads it into the form for editing; on a container it raises
    ''' the matching Show event with the node ID for the host to handle.
    ''' </summary>
    Private Sub TreeViewAdv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeViewAdv1.DoubleClick
        Dim n As TreeNodeAdv = TreeViewAdv1.SelectedNode
        If Not n Is Nothing Then
            Dim nodeID As Long = TreeUtils.GetNodeID(n)
            Dim nodeType As SDS_Globals.NodeType = TreeUtils.GetNodeType(n)
            Select Case nodeType
                Case APP
                    Dim appRow As FilerDataSet.ApplicationRow = FilerDS.Application.FindByAppID(nodeID)
                    Populate(appRow)

                Case AGGREGATE
                    Dim be As New ShowAggrEventArgs(nodeID)
                    RaiseEvent ShowAggr(e, be)
                Case FLEXVOL
                    Dim be As New ShowFlexvolEventArgs(nodeID)
                    RaiseEvent ShowFlexVol(e, be)
                Case QTREE
                    Dim be As New ShowQtreeEventArgs(nodeID)
                    RaiseEvent ShowQtree(e, be)
                Case LUN
                    Dim be As New ShowLUNEventArgs(nodeID)
                    RaiseEvent ShowLUN(e, be)
            End Select

        End If

    End Sub

    ''' <summary>
    ''' The drop target is found from the current mouse position, and its ID is used as the
    ''' application ID; the drag-over handler only allows Copy over application nodes.
    ''' </summary>
    Private Sub TreeViewAdv1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragDrop

        Dim tv As TreeViewAdv = TryCast(sender, Syncfusion.Windows.Forms.Tools.TreeViewAdv)

        Dim clientPoint As Point = tv.PointToClient(Control.MousePosition)
        Dim target As TreeNodeAdv = tv.GetNodeAtPoint(clientPoint, True)

        Dim targetID As Long = TreeUtils.GetNodeID(target)

        ' The dragged node serves only to reach its source tree; the loop reuses the variable to
        ' walk every selected node there, so a multi-selection links all of them to the target
        ' application.
        Dim src_tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        For Each src_tn In src_tn.TreeView.SelectedNodes
            MakeApplicationStorageDataRow(targetID, src_tn)
        Next
        RaiseEvent Updated(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Shared by DragEnter and DragOver: the effect starts as None and becomes Copy only when the
    ''' node under the mouse is an application, the dragged node is an aggregate, volume, qtree or
    ''' LUN, that exact container isn't linked to the application yet and no container above or
    ''' below it is. Any exception leaves the effect None.
    ''' </summary>
    Private Sub TreeViewAdv_DragEnterAndOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewAdv1.DragEnter, TreeViewAdv1.DragOver
        e.Effect = DragDropEffects.None

        Dim clientPoint As Point = Me.TreeViewAdv1.PointToClient(Control.MousePosition)
        Dim target As TreeNodeAdv = Me.TreeViewAdv1.GetNodeAtPoint(clientPoint, True)

        Try
            Dim src_tn As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)

            If Not src_tn Is Nothing AndAlso Not target Is Nothing AndAlso TreeUtils.GetNodeType(target) = APP Then
                Dim targetApp As Object = TreeUtils.GetNodeID(target)
                Dim srcContainerType As Object = TreeUtils.GetNodeType(src_tn)
                Dim srcContainerID As Object = TreeUtils.GetNodeID(src_tn)

                ' Example: app 5 already holds volume 12 on aggregate 4; dragging volume 12 again
                ' fails the Select count test, and dragging aggregate 4 fails
                ' isRelatedContainerAlreadyExist.
                If (srcContainerType = AGGREGATE Or srcContainerType = FLEXVOL Or srcContainerType = QTREE Or srcContainerType = LUN) _
                  AndAlso FilerDS.ApplicationStorage.Select("appID=" & targetApp & " and containerType='" & srcContainerType & "' and containerID= " & srcContainerID).Length = 0 _
                    AndAlso Not isRelatedContainerAlreadyExist(targetApp, srcContainerType, srcContainerID) Then

                    e.Effect = DragDropEffects.Copy

                End If

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds a fresh context menu on each right click, with items chosen by the type stored in the
    ''' node's Tag; clicking empty space offers Add Application. A right-clicked node is made the
    ''' selected one, so the menu handlers, which act on the selected node, act on it.
    ''' </summary>
    Private Sub TreeViewAdv1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim cm As System.Windows.Forms.ContextMenu = New System.Windows.Forms.ContextMenu()

            Dim clientPoint As New Point(e.X, e.Y)
            Dim n As TreeNodeAdv = Me.TreeViewAdv1.GetNodeAtPoint(clientPoint)
            Dim ni As TreeUtils.NodeInfo = Nothing
            cm.MenuItems.Clear()
            If n Is Nothing Then
                ni = New TreeUtils.NodeInfo(SDS_Globals.NodeType.APP_GROUP, 0)
                cm.MenuItems.Add("Add Application", AddressOf Me.add_app_via_menu_handler)
            Else
                ni = CType(n.Tag, TreeUtils.NodeInfo)
                If Not n.Equals(Me.TreeViewAdv1.SelectedNode) Then
                    Me.TreeViewAdv1.SelectedNode = n
                End If
                Select Case ni.Type
                    Case APP
                        cm.MenuItems.Add("Expand All", AddressOf Me.ExpandAll)
                        cm.MenuItems.Add("Delete Application", AddressOf Me.rm_app_via_menu_handler)
                    Case AGGREGATE
                        cm.MenuItems.Add("Remove Aggregate From Application", AddressOf Me.rm_container_via_menu_handler)
                    Case FLEXVOL
                        cm.MenuItems.Add("Remove Volume From Application", AddressOf Me.rm_container_via_menu_handler)
                    Case QTREE
                        cm.MenuItems.Add("Remove Qtree From Application", AddressOf Me.rm_container_via_menu_handler)
                    Case LUN
                        cm.MenuItems.Add("Remove LUN From Application", AddressOf Me.rm_container_via_menu_handler)
                End Select
            End If

            ' The click point is in tree coordinates while the menu is shown relative to this
            ' control, so it goes to screen coordinates and back into this control's space.
            Dim ClientPoint2 As System.Drawing.Point = TreeViewAdv1.PointToScreen(clientPoint)
            Dim where As System.Drawing.Point = Me.PointToClient(ClientPoint2)
            cm.Show(Me, where)
        End If
    End Sub

    ''' <summary>
    ''' Adding an application only clears the form; the row is created when the user fills the
    ''' fields and presses Save.
    ''' </summary>
    Public Sub add_app_via_menu_handler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        resetForm()
    End Sub

    ''' <summary>
    ''' Acts on the tree's selected node. Deleting the row fires AppTable_DeleteHandler, which
    ''' removes the node and, for the application in the form, resets the form; AcceptChanges then
    ''' commits the deletion.
    ''' </summary>
    Public Sub rm_app_via_menu_handler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim n As TreeNodeAdv = TreeViewAdv1.SelectedNode
        Dim app_id As Long = TreeUtils.GetNodeID(n)

        FilerDS.Application.FindByAppID(app_id).Delete()
        FilerDS.Application.AcceptChanges()
        n.Remove()


    End Sub

    ''' <summary>
    ''' Expects the selected container node's parent to be its application node, whose ID scopes the
    ''' delete. Each Delete fires AppStorageTable_DeleteHandler, and the allocation check then
    ''' re-evaluates the warning with the container gone.
    ''' </summary>
    Public Sub rm_container_via_menu_handler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim n As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode
        Dim t As Object = TreeUtils.GetNodeType(n)
        Dim srcContainerID As Object = TreeUtils.GetNodeID(n)
        Dim appID As Long = TreeUtils.GetNodeID(n.Parent)
        Dim where As String = "AppID = " & appID & " and containerType='" & t & "'" & " and containerID =" & srcContainerID
        Dim ars() As DataRow = FilerDS.ApplicationStorage.Select(where)
        Dim appStorageRow As FilerDataSet.ApplicationStorageRow
        For Each appStorageRow In ars
            appStorageRow.Delete()
        Next
        FilerDS.ApplicationStorage.AcceptChanges()
        n.Remove()

        checkApplicationAllocation(appID)

    End Sub

    ''' <summary>
    ''' Expands the selected node and all its descendants; does nothing when no node is selected.
    ''' </summary>
    Public Sub ExpandAll(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim n As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = TreeViewAdv1.SelectedNode

        If Not n Is Nothing Then
            n.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Creates the ApplicationStorage row linking a dragged container to an application. FilerID
    ''' comes from the tree for aggregates, the parent node, and volumes, the grandparent node, so
    ''' the source tree must nest volume under aggregate under filer; LUN and qtree take it from
    ''' their dataset rows.
    ''' </summary>
    Private Sub MakeApplicationStorageDataRow(ByVal appID As Integer, ByVal src_tn As TreeNodeAdv)

        ' Uses And, so both tests run; the row is built only if the application exists and a
        ' source node was given.
        If Not FilerDS.Application.FindByAppID(appID) Is Nothing And Not src_tn Is Nothing Then
            Dim appStorageRow As FilerDataSet.ApplicationStorageRow = CType(FilerDS.ApplicationStorage.NewRow(), FilerDataSet.ApplicationStorageRow)

            appStorageRow.AppID = appID
            Dim t As Object = TreeUtils.GetNodeType(src_tn)
            appStorageRow.ContainerID = TreeUtils.GetNodeID(src_tn)
            appStorageRow.ContainerType = t

            Select Case t
                Case AGGREGATE
                    appStorageRow.FilerID = TreeUtils.GetNodeID(src_tn.Parent)
                Case FLEXVOL
                    appStorageRow.FilerID = TreeUtils.GetNodeID(src_tn.Parent.Parent)
                Case LUN
                    appStorageRow.FilerID = FilerDS.LUN.FindByLUNID(appStorageRow.ContainerID).FilerID
                Case QTREE
                    appStorageRow.FilerID = FilerDS.Qtree.FindByQtreeID(appStorageRow.ContainerID).FilerID
            End Select

            ' Only a row with a FilerID is added; adding raises the Add event that creates the
            ' tree node and rechecks allocation. If the type matched no case, FilerID stays null
            ' and the row is dropped.
            If Not appStorageRow.IsFilerIDNull Then
                FilerDS.ApplicationStorage.AddApplicationStorageRow(appStorageRow)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Any error shown on the name box, such as the duplicate-name message, is cleared on the next
    ''' edit before the button state is re-evaluated.
    ''' </summary>
    Private Sub TextBox_AppName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_AppName.TextChanged
        If Not Me.ErrorProvider1.GetError(Me.TextBox_AppName) Is Nothing Then
            Me.ErrorProvider1.Clear()
        End If
        UpdateMe()
    End Sub

    ''' <summary>
    ''' This and the following handlers keep the Save button state current as each field changes.
    ''' </summary>
    Private Sub ComboBox_Protocol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Protocol.SelectedIndexChanged
        UpdateMe()
    End Sub
    ''' <summary>
    ''' Typed digits only become Value when the control validates, so LostFocus re-checks the button
    ''' after typing that has not yet raised ValueChanged.
    ''' </summary>
    Private Sub NumericUpDown_Size_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Size.LostFocus
        UpdateMe()
    End Sub

    Private Sub NumericUpDown_Size_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_Size.ValueChanged
        UpdateMe()
    End Sub

    Private Sub ComboBox_Unit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Unit.SelectedIndexChanged
        UpdateMe()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        UpdateMe()
    End Sub

    Private Sub NumericUpDown_ChangeRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_ChangeRate.ValueChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Returns True when the application already holds a container on the same filer that contains,
    ''' or lies inside, the given one, following aggregate, volume, qtree, LUN, where a LUN may sit
    ''' directly in a volume or in a qtree. Rows are first narrowed by filerid and appid so only
    ''' that application's links on that filer are checked.
    ''' </summary>
    Private Function isRelatedContainerAlreadyExist(ByVal appid As Long, ByVal ntype As String, ByVal id As Long) As Boolean
        Dim filerid As Long
        isRelatedContainerAlreadyExist = False
        Select Case ntype
            Case AGGREGATE
                filerid = FilerDS.Aggregate.FindByAggregateID(id).FilerID
                ' get all containers related to this aggregate and app
                ' if a related volume, qtree or lun is contained in the app, then return true
                Dim rows() As FilerDataSet.ApplicationStorageRow = FilerDS.ApplicationStorage.Select("filerid =" & filerid & " and appid=" & appid)
                Dim row As FilerDataSet.ApplicationStorageRow
                For Each row In rows
                    Select Case row.ContainerType
                        Case FLEXVOL
                            If FilerDS.FlexVol.FindByFlexVolID(row.ContainerID).AggregateID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case QTREE
                            ' A qtree or LUN reaches its aggregate through its parent volume row.
                            If FilerDS.Qtree.FindByQtreeID(row.ContainerID).FlexVolRow.AggregateID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case LUN
                            If FilerDS.LUN.FindByLUNID(row.ContainerID).FlexVolRow.AggregateID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                    End Select
                Next
            Case FLEXVOL
                filerid = FilerDS.FlexVol.FindByFlexVolID(id).FilerID
                ' get all containers related to this volume and app
                ' if a related aggregate, qtree or lun is contained in the app, then return true
                Dim rows() As FilerDataSet.ApplicationStorageRow = FilerDS.ApplicationStorage.Select("filerid =" & filerid & " and appid=" & appid)
                Dim row As FilerDataSet.ApplicationStorageRow
                For Each row In rows
                    Select Case row.ContainerType
                        Case AGGREGATE
                            ' A linked aggregate counts only if it is the one this volume lives
                            ' on.
                            If FilerDS.FlexVol.FindByFlexVolID(id).AggregateID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case QTREE
                            If FilerDS.Qtree.FindByQtreeID(row.ContainerID).VolumeID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case LUN
                            If FilerDS.LUN.FindByLUNID(row.ContainerID).VolumeID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                    End Select
                Next
            Case QTREE
                filerid = FilerDS.Qtree.FindByQtreeID(id).FilerID
                ' get all containers related to this qtree and app
                ' if a related aggregate, volume or lun is contained in the app, then return true
                Dim rows() As FilerDataSet.ApplicationStorageRow = FilerDS.ApplicationStorage.Select("filerid =" & filerid & " and appid=" & appid)
                Dim row As FilerDataSet.ApplicationStorageRow
                Dim lr As FilerDataSet.LUNRow
                For Each row In rows
                    Select Case row.ContainerType
                        Case AGGREGATE
                            If FilerDS.Qtree.FindByQtreeID(id).FlexVolRow.AggregateID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case FLEXVOL
                            If FilerDS.Qtree.FindByQtreeID(id).VolumeID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case LUN
                            lr = (FilerDS.LUN.FindByLUNID(row.ContainerID))
                            ' QtreeID is null for a LUN placed directly in a volume, so it is
                            ' tested first; such a LUN is never inside this qtree.
                            If Not lr.IsQtreeIDNull AndAlso lr.QtreeID = id Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                    End Select
                Next
            Case LUN
                filerid = FilerDS.LUN.FindByLUNID(id).FilerID
                ' get all containers related to this lun and app
                ' if a related aggregate, volume or qtree is contained in the app, then return true
                Dim rows() As FilerDataSet.ApplicationStorageRow = FilerDS.ApplicationStorage.Select("filerid =" & filerid & " and appid=" & appid)
                Dim row As FilerDataSet.ApplicationStorageRow
                Dim lr As FilerDataSet.LUNRow
                For Each row In rows
                    Select Case row.ContainerType
                        Case AGGREGATE
                            If FilerDS.LUN.FindByLUNID(id).FlexVolRow.AggregateID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case FLEXVOL
                            If FilerDS.LUN.FindByLUNID(id).VolumeID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                        Case QTREE
                            lr = FilerDS.LUN.FindByLUNID(id)
                            ' Same null test: a LUN outside any qtree cannot lie inside a linked
                            ' qtree.
                            If Not lr.IsQtreeIDNull AndAlso lr.QtreeID = row.ContainerID Then
                                isRelatedContainerAlreadyExist = True
                                Exit For
                            End If
                    End Select
                Next
        End Select

        Return isRelatedContainerAlreadyExist

    End Function

    '********************
    ' Check if the allocated space is enough to satisfy the required space
#Region "Application Allocation Check"
    ''' <summary>
    ''' Compares the application's required size with the space SpaceCalculator reports as allocated
    ''' to it, and keeps at most one warning row per application. Example: required 500 and
    ''' allocated 300 adds one warning; a repeat call finds that row and adds nothing; once
    ''' allocation reaches 500 or more, every warning row for the application is deleted.
    ''' </summary>
    Private Sub checkApplicationAllocation(ByVal appID As Long)
        Dim appRow As FilerDataSet.ApplicationRow = FilerDS.Application.FindByAppID(appID)
        Dim sc As New CalreRix.SpaceCalculator(FilerDS)
        Dim allocatedSpace As Object = sc.getApplicationAllocatedSpace(appRow)
        Dim lrs() As ErrorList.ListRow = errDS.List.Select("id=" & appRow.AppID & " and ObjectType='Application'")
        Dim changed As Boolean = False

        ' Equal values count as enough, so no warning is raised when allocated equals required.
        If appRow.StorageReqSize > allocatedSpace Then
            If lrs.Length = 0 Then
                Dim errText As Object = "Application do not have enough space allocated to meet the required space. "
                errDS.List.AddListRow(appRow.AppID, errText, "", "Application", appRow.AppName, "Warning")
                changed = True
            End If
        Else
            If lrs.Length > 0 Then
                Dim lr As ErrorList.ListRow
                For Each lr In lrs
                    lr.Delete()
                Next
                changed = True
            End If
        End If

        ' The error list is committed only after an add or delete, not when nothing changed.
        If changed Then
            errDS.List.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Shows a tooltip for the hovered node: an application's allocated space with its unit label,
    ''' or a container's display text.
    ''' </summary>
    Private Sub TreeViewAdv1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv1.MouseMove
        Dim node As TreeNodeAdv = TreeViewAdv1.GetNodeAtPoint(e.X, e.Y)
        If node Is Nothing Then Exit Sub

        Dim newTip As String

        Dim sc As New CalreRix.SpaceCalculator(FilerDS)
        If Not node Is Nothing Then
            If TreeUtils.GetNodeType(node) = APP Then
                Dim AppRow As FilerDataSet.ApplicationRow = FilerDS.Application.FindByAppID(TreeUtils.GetNodeID(node))

                ' The unit label comes from the application's stored unit through
                ' GetBase2UnitLabel, the same form the unit combo shows.
                newTip = "Allocated Space: " & sc.getApplicationAllocatedSpace(AppRow) & ASPEN_Util.GetBase2UnitLabel(AppRow.Unit)

            Else
                newTip = node.Text
            End If

            ' The tooltip is only touched when the text changes, so moving within one node leaves
            ' it alone; when it does change it is deactivated, given the new text and reactivated.
            If newTip <> oldTip Then
                oldTip = newTip

                If Not ToolTip1 Is Nothing And ToolTip1.Active Then
                    ToolTip1.Active = False
                End If
                Me.ToolTip1.SetToolTip(Me.TreeViewAdv1, newTip)
                Me.ToolTip1.Active = True
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the display path for a container row of the given type, such as filer1:aggr0,
    ''' filer1:/vol/vol1, filer1:/vol/vol1/q1, or for a LUN filer1:/vol/vol1/q1/lun0, dropping the
    ''' qtree segment when the LUN has none.
    ''' </summary>
    Private Function createNodeName(ByVal ntype As Integer, ByVal row As DataRow) As String
        Dim str As String = ""

        Try
            Select Case ntype
                Case AGGREGATE
                    Dim aggr As FilerDataSet.AggregateRow = CType(row, FilerDataSet.AggregateRow)
                    str = aggr.FilerRow.Hostname & ":" & aggr.Name
                Case FLEXVOL
                    Dim fv As FilerDataSet.FlexVolRow = CType(row, FilerDataSet.FlexVolRow)
                    str = fv.FilerRow.Hostname & ":" & "/vol/" & fv.Name
                Case QTREE
                    Dim qtree As FilerDataSet.QtreeRow = CType(row, FilerDataSet.QtreeRow)
                    str = qtree.FilerRow.Hostname & ":" & "/vol/" & qtree.FlexVolRow.Name & "/" & qtree.Name
                Case LUN
                    Dim lun As FilerDataSet.LUNRow = CType(row, FilerDataSet.LUNRow)
                    ' The qtree segment is included only when the LUN has a parent qtree row.
                    If Not lun.QtreeRow Is Nothing Then
                        str = lun.FilerRow.Hostname & ":" & "/vol/" & lun.FlexVolRow.Name & "/" & lun.QtreeRow.Name & "/" & lun.Name
                    Else
                        str = lun.FilerRow.Hostname & ":" & "/vol/" & lun.FlexVolRow.Name & "/" & lun.Name
                    End If
            End Select
        Catch ex As Exception

        End Try

        ' If a lookup throws, such as on a missing parent row, the exception is caught and str is
        ' still empty, so callers get a blank node name.
        Return str
    End Function
End Class
