Imports System.Drawing.Text
Imports System.Text.RegularExpressions
Imports Syncfusion.Windows.Forms.Tools
Imports CalreRix
Imports CalreRix.FilerDataSet
Imports CalreRix.SDS_Globals

''' <summary>
''' Keeps a form of combo boxes and text fields in step with the CIFSShare and ACL tables of the
''' project's FilerDataSet, and mirrors clusters, controllers, shares and ACLs into a tree.
''' SetProject binds the controller, volume and qtree combos to filtered DataViews. ProjectInitDone
''' then wires their change handlers, so that picking a controller filters volumes and picking a
''' volume filters qtrees. UpdateMe and UpdateMeACL recompute button states, duplicate errors and
''' the full path after each edit, and Save and Add write rows through MakeDataRows and
''' MakeDataRowsACL. The table row events keep the tree in step, while double-clicks, drags and the
''' right-click menu load rows back into the form; currentRecordID is the shared state telling every
''' path which share is being edited.
''' </summary>
Public Class UserControl_CIFS
    Inherits SDSBaseUserControl

    ''' <summary>
    ''' ID of the share loaded in the form, or -1 when the form describes a new share. It also names
    ''' the share that ACL adds and ACL duplicate checks apply to.
    ''' </summary>
    Private currentRecordID As Long = -1
    ''' <summary>
    ''' While this stays below zero, MakeDataRowsACL adds a new ACL row instead of editing an
    ''' existing one.
    ''' </summary>
    Private currentACLRecordID As Long = -1

    ''' <summary>
    ''' Filtered views behind the combo boxes; VolDV is filtered by controller and QtDV by volume,
    ''' so each list only offers children of the current parent.
    ''' </summary>
    Dim VolDV As DataView
    Dim QtDV As DataView
    Dim ControllerDV As DataView

    Public Event Updated(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Assigned in SetProject so the Handles clauses below receive row and column events for these
    ''' tables.
    ''' </summary>
    Private WithEvents myCIFSTable As FilerDataSet.CIFSShareDataTable
    Private WithEvents myACLTable As FilerDataSet.ACLDataTable
    Private WithEvents myControllerTable As FilerDataSet.FilerDataTable
    Private WithEvents myStorageSystemTable As FilerDataSet.StorageSystemDataTable
    Private WithEvents myFlexvolTable As FilerDataSet.FlexVolDataTable

    ''' <summary>
    ''' Selected/Chosen Controller Name
    ''' </summary>
    Public Property Controller() As String
        Get
            ' Reads the Hostname column of the selected controller row, not its FilerID value.
            Return ASPEN_Util.GetComboBoxValue(ComboBox_Controller, "Hostname")
        End Get
        Set(ByVal Value As String)
            ' Selecting a controller here raises SelectedIndexChanged once ProjectInitDone has
            ' wired it, which refilters and clears the volume and qtree combos.
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_Controller, Value)
            Dim x = Me.ComboBox_Controller.SelectedIndex
        End Set
    End Property

    ''' <summary>
    ''' Selected/Chosen Volume Name
    ''' </summary>
    Public Property Volume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBox_Volume, "Name")
        End Get
        Set(ByVal Value As String)
            ' An empty name clears the selection. Otherwise the volume is looked up by name within
            ' the current controller, so Controller must be set first.
            If Value Is Nothing Or Value = "" Then
                Me.ComboBox_Volume.SelectedIndex = -1
            Else
                Dim filerid As Long = helper.GetFilerIDbyHostname(Me.Controller)
                If filerid > -1 Then
                    ' Quotes are doubled because the name is embedded in a DataTable filter
                    ' expression; for example O'Neil becomes Name = 'O''Neil'.
                    Dim row() As FilerDataSet.FlexVolRow = FilerDS.FlexVol.Select("Name = '" & Value.Replace("'", "''") & "' and filerID=" & filerid)
                    ' A volume is selected only when exactly one row matches; no match or several
                    ' matches leave the current selection unchanged.
                    If row.Length = 1 Then
                        Me.ComboBox_Volume.SelectedValue = row(0).FlexVolID
                    End If
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Selected/Chosen Qtree Name
    ''' </summary>
    Public Property Qtree() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBox_Qtree, "Name")
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_Qtree, Value)
        End Set
    End Property

    ''' <summary>
    ''' Other using the qtree
    ''' </summary>
    Public Property OtherPath() As String
        Get
            Return TextBox_OtherPath.Text
        End Get
        Set(ByVal Value As String)
            TextBox_OtherPath.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Name of CIFS Share
    ''' </summary>
    Public Property ShareName() As String
        Get
            Return TextBox_ShareName.Text
        End Get
        Set(ByVal Value As String)
            TextBox_ShareName.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Name of an arbitrary User or Group the ACL is being specified for
    ''' </summary>
    Public Property UserGroup() As String
        Get
            Return TextBox_UserGroup.Text
        End Get
        Set(ByVal Value As String)
            TextBox_UserGroup.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' ACL Right being specified on the given User/Group
    ''' </summary>
    Public Property ACL() As String
        Get
            ' No column name is passed because this combo holds plain strings ("Full Control",
            ' "Change", "Read", "No Access") rather than bound rows.
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_ACL, Nothing)
        End Get
        Set(ByVal Value As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_ACL, Value)
        End Set
    End Property

    ''' <summary>
    ''' Path of the CIFS share
    ''' </summary>
    <System.ComponentModel.Category("GaldaLor"), _
    System.ComponentModel.Description("Name of the qtree")> _
    Public Property FullPath() As String
        Get
            Return TextBox_FullPath.Text
        End Get
        Set(ByVal Value As String)
            TextBox_FullPath.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Controller changed in combobox
    ''' </summary>
    Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Returns early while no controller is selected, for example when the index was just reset
        ' to -1.
        If Me.ComboBox_Controller.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' Limits the volume list to the chosen controller, for example "FilerID = 3". Volume and
        ' qtree are then cleared because the old choices may belong to another controller.
        Me.VolDV.RowFilter = "FilerID = " & Me.ComboBox_Controller.SelectedValue
        Me.ComboBox_Volume.SelectedIndex = -1
        Me.ComboBox_Qtree.SelectedIndex = -1
        UpdateMe()
    End Sub

    ''' <summary>
    ''' New volume drop
    ''' </summary>
    Private Sub ComboBox_Volume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragDrop
        Dim volID As Long
        Dim filerID As Long

        ' The dragged payload is the tree node itself; DragOver has already checked that it is a
        ' FlexVol node.
        Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)

        volID = TreeUtils.GetNodeID(SrcTreeNode)
        ' The owning controller comes from the FlexVol row, so dropping a volume also switches the
        ' controller combo.
        filerID = FilerDS.FlexVol.FindByFlexVolID(volID).FilerID


        Try
            ' Resetting the index first makes the following Controller assignment count as a
            ' change. The controller handler then reruns, refilters VolDV and clears volume and
            ' qtree before the dropped volume is selected.
            Me.ComboBox_Controller.SelectedIndex = -1
        Catch ex As Exception
            ASPEN_Util.HandleEx(ex)
        End Try

        Me.Controller = helper.GetHostnamebyFilerID(filerID)

        ' This works only after the refilter above, because the volume must be present in VolDV to
        ' be selectable.
        Me.ComboBox_Volume.SelectedValue = volID

        UpdateMe()

    End Sub

    ''' <summary>
    ''' New volume drop-stage2
    ''' </summary>
    Private Sub ComboBox_Volume_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragOver
        Dim TargetCombo As ComboBox = TryCast(sender, ComboBox)
        ' The default is to refuse the drop; only a FlexVol node raises the effect to Copy. Any
        ' exception while reading the data leaves it at None.
        e.Effect = DragDropEffects.None

        Try
            Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)

            If SrcTreeNode IsNot Nothing Then
                Dim tree As TreeViewAdv = SrcTreeNode.TreeView

                If isDroppable(SrcTreeNode, NodeType.FlexVol) Then
                    e.Effect = DragDropEffects.Copy
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changed the selected Volume
    ''' </summary>
    Private Sub ComboBox_Volume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.ComboBox_Volume.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' Limits the qtree list to the chosen volume, for example "VolumeID = 12", and clears any
        ' previous qtree.
        Me.QtDV.RowFilter = "VolumeID = " & Me.ComboBox_Volume.SelectedValue

        Me.ComboBox_Qtree.SelectedIndex = -1

        UpdateMe()
    End Sub

    ''' <summary>
    ''' New qtree drop
    ''' </summary>
    Private Sub ComboBox_Qtree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragDrop
        Dim filerID As Long
        Dim qtreeID As Long
        Dim volumeid As Long

        Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
        qtreeID = TreeUtils.GetNodeID(SrcTreeNode)
        ' Volume and controller both come from the qtree row, so one drop sets all three combos.
        volumeid = FilerDS.Qtree.FindByQtreeID(qtreeID).VolumeID
        filerID = FilerDS.Qtree.FindByQtreeID(qtreeID).FilerID

        ' As in the volume drop, the order is: reset controller, set controller (refilters
        ' volumes), set volume (refilters qtrees), then pick the qtree by name from the refiltered
        ' list.
        Me.ComboBox_Controller.SelectedIndex = -1
        Me.Controller = helper.GetHostnamebyFilerID(filerID)
        Me.ComboBox_Volume.SelectedValue = volumeid
        Me.Qtree = FilerDS.Qtree.FindByQtreeID(qtreeID).Name

        UpdateMe()
    End Sub

    ''' <summary>
    ''' New qtree drop-Stage2
    ''' </summary>
    Private Sub ComboBox_Qtree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragOver
        Dim TargetCombo As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None

        Try
            Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)

            If SrcTreeNode IsNot Nothing Then
                Dim tree As TreeViewAdv = SrcTreeNode.TreeView

                If isDroppable(SrcTreeNode, NodeType.Qtree) Then
                    e.Effect = DragDropEffects.Copy
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Check the type of the treenode coming from the treeview
    ''' based upon the custom tag data that was attached to it.
    ''' </summary>
    ''' <param name="SrcTreeNode"></param>
    ''' <param name="myType">Type of GaldaLor object to limit drop choices</param>
    ''' <returns>True if the node is of the given type</returns>
    Private Function isDroppable(ByVal SrcTreeNode As TreeNodeAdv, ByVal myType As NodeType)

        ' Compares the type stored in the node's tag with the expected type, for example
        ' NodeType.Qtree for the qtree combo.
        If TreeUtils.GetNodeType(SrcTreeNode) = myType Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Selected/Chosen Qtree has changed
    ''' </summary>
    Private Sub ComboBox_Qtree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateMe()
    End Sub

    ''' <summary>
    ''' The Other Path text was changed
    ''' </summary>
    Private Sub TextBox_OtherPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_OtherPath.TextChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Share name was changed
    ''' </summary>
    Private Sub TextBox_ShareName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ShareName.TextChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Add an ACL to the share, with the selected data
    ''' </summary>
    Private Sub Button_ACL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ACL.Click
        ' Writes the ACL row first and then recomputes the Add button, because the new row may now
        ' make the same user or group a duplicate.
        MakeDataRowsACL()
        UpdateMeACL()
    End Sub

    ''' <summary>
    ''' Set for GaldaLor Default ACLs (ie: Everyone-Full Control)
    ''' ACL generation for other non GaldaLor share needing the "stupid" Everyone ACL
    ''' </summary>
    Private Sub Button_Everyone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Everyone.Click
        ' Only fills the fields; the ACL is written when Add is pressed. Both assignments fire
        ' change handlers that rerun UpdateMeACL.
        Me.UserGroup = "Everyone"
        Me.ACL = "Full Control"
    End Sub

    ''' <summary>
    ''' user/group field was changed
    ''' </summary>
    Private Sub TextBox_UserGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_UserGroup.TextChanged
        UpdateMeACL()
    End Sub

    ''' <summary>
    ''' Selected ACL changed
    ''' </summary>
    Private Sub ComboBox_ACL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_ACL.SelectedIndexChanged
        UpdateMeACL()
    End Sub

    ''' <summary>
    ''' Update fields and buttons depending on the state of the form
    ''' </summary>
    Public Sub UpdateMe()
        ' Starts optimistic, with Add for a new share and Change for an existing one. The checks
        ' below can downgrade it to Disable (new share) or Delete (existing share).
        ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.Add, ASPEN_Util.SaveMode.Change), "")
        ' Share name, controller and volume are required; the qtree and other path are optional.
        If Me.ShareName = "" _
        Or Me.ComboBox_Controller.SelectedItem Is Nothing _
        Or Me.ComboBox_Volume.SelectedItem Is Nothing Then
            ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.Disable, ASPEN_Util.SaveMode.Delete), "")
        End If

        ' Looks for another share with the same name on the same controller. Excluding
        ' currentRecordID keeps the share being edited from matching itself; for example, editing
        ' share 5 named data on filer 2 runs "FilerID = 2 AND Name = 'data' AND CIFSShareID <> 5".
        If Controller <> "" AndAlso Me.FilerDS.CIFSShare.Select("FilerID = " & Me.ComboBox_Controller.SelectedValue _
                                          & " AND Name = '" & ShareName.Replace("'", "''") & "' AND CIFSShareID <> " & Me.currentRecordID).Length > 0 Then
            ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.Disable, ASPEN_Util.SaveMode.Delete), "")
            Me.ErrorProvider1.SetError(Me.TextBox_ShareName, "Duplicate Share Name on this Controller")
        Else
            Me.ErrorProvider1.SetError(Me.TextBox_ShareName, "")
        End If

        ' Builds the displayed path from volume, then optional qtree, then optional other path;
        ' for example vol1, q1 and docs give /vol/vol1/q1/docs. Without a volume the path is
        ' empty.
        If Volume <> "" Then
            Me.FullPath = "/vol/" & Volume
            If Qtree <> "" Then
                Me.FullPath &= "/" & Qtree
            End If
            If OtherPath <> "" Then
                Me.FullPath &= "/" & OtherPath
            End If
        Else
            Me.FullPath = ""
        End If
    End Sub

    ''' <summary>
    ''' Enables ACL Add unless the user or group already has an ACL on the current share, or the
    ''' user or group or the right is empty.
    ''' </summary>
    Public Sub UpdateMeACL()
        ASPEN_Util.UpdateSaveButton(Me.Button_ACL, ASPEN_Util.SaveMode.Add, "")

        ' Duplicates are checked per share, using currentRecordID; the same user may hold ACLs on
        ' different shares.
        If Me.FilerDS.ACL.Select("ACLUserGroup = '" & Me.UserGroup.Replace("'", "''") & "' AND CIFSShareID = " & Me.currentRecordID).Length > 0 Then
            Me.ErrorProvider1.SetError(Me.Button_ACL, "Duplicate User/Group on this Share")
            ASPEN_Util.UpdateSaveButton(Me.Button_ACL, ASPEN_Util.SaveMode.Disable, "")
        Else
            Me.ErrorProvider1.SetError(Me.Button_ACL, "")
        End If

        If UserGroup = "" Or Me.ACL = "" Then
            ASPEN_Util.UpdateSaveButton(Me.Button_ACL, ASPEN_Util.SaveMode.Disable, "")
        End If
    End Sub

    ''' <summary>
    ''' Add an ACL to a given CIFS share
    ''' </summary>
    ''' <param name="cifsShareID">ID of parent CIFS share</param>
    Public Sub MakeDataRowsACL(Optional ByVal cifsShareID As Long = -1)
        Dim NewRow As FilerDataSet.ACLRow

        ' A negative currentACLRecordID means a new row; otherwise the existing row is edited in
        ' place between BeginEdit and EndEdit.
        If currentACLRecordID < 0 Then
            NewRow = Me.FilerDS.ACL.NewACLRow
        Else
            NewRow = Me.FilerDS.ACL.FindByACL_ID(Me.currentACLRecordID)
            NewRow.BeginEdit()
        End If

        NewRow.ACLUserGroup = Me.UserGroup
        NewRow.ACLRight = Me.ACL
        ' The default of -1 attaches the ACL to the share in the form. Save passes the share's ID
        ' explicitly because a newly added share leaves currentRecordID at -1.
        If cifsShareID = -1 Then
            NewRow.CIFSShareID = currentRecordID
        Else
            NewRow.CIFSShareID = cifsShareID
        End If

        If currentACLRecordID < 0 Then
            ' Adding raises ACLRowChanged with Add, which inserts the tree node under the share.
            Me.FilerDS.ACL.AddACLRow(NewRow)
        Else
            NewRow.EndEdit()
            ' Committing raises a Commit row event, which the ACL handler ignores; the preceding
            ' EndEdit has already relabelled the node through Change.
            NewRow.AcceptChanges()
        End If
        ' Clearing the user field fires TextChanged, which reruns UpdateMeACL.
        Me.UserGroup = ""
    End Sub

    ''' <summary>
    ''' Make a CIFS share based upon the selected data
    ''' </summary>
    ''' <returns>CIFS share that was made</returns>
    Public Function MakeDataRows() As FilerDataSet.CIFSShareRow
        Dim NewRow As FilerDataSet.CIFSShareRow

        ' A negative currentRecordID adds a new share row; otherwise the row being edited is
        ' updated in place.
        If currentRecordID < 0 Then
            NewRow = Me.FilerDS.CIFSShare.NewCIFSShareRow
        Else
            NewRow = Me.FilerDS.CIFSShare.FindByCIFSShareID(Me.currentRecordID)
            NewRow.BeginEdit()
        End If

        NewRow.Name = ShareName
        ' The combos are bound with ValueMember FilerID and FlexVolID, so SelectedValue holds the
        ' IDs.
        NewRow.FilerID = Me.ComboBox_Controller.SelectedValue
        NewRow.VolumeID = Me.ComboBox_Volume.SelectedValue
        If Qtree <> "" Then
            NewRow.QtreeID = Me.ComboBox_Qtree.SelectedValue
        Else
            ' -1 marks a share placed directly on the volume with no qtree; the double-click
            ' loader checks for a negative QtreeID before looking up a qtree.
            NewRow.QtreeID = -1
        End If
        If OtherPath <> "" Then
            NewRow.Path = OtherPath
        Else
            ' An empty other path is stored as null, not as an empty string.
            NewRow.SetPathNull()
        End If
        NewRow.AccessBasedEnumeration = Me.CheckBox_AccessBaseEnum.Checked

        If currentRecordID < 0 Then
            ' The Add event of the table puts the share node into the tree under its controller.
            Me.FilerDS.CIFSShare.AddCIFSShareRow(NewRow)
            ' Clearing the name after an add leaves the other fields in place, so several shares
            ' can be defined on the same volume in a row.
            ShareName = ""
            ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Util.SaveMode.Disable, "")
        Else
            NewRow.EndEdit()
            NewRow.AcceptChanges()
        End If

        ' The row is returned so Save can attach or remove the Everyone ACL using its ID.
        Return NewRow
    End Function

    ''' <summary>
    ''' An ASPEN project was just closed.
    ''' Clear the tree, turn off the combo box event handlers and clear the form
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        ' Clears the tree and unhooks the combo handlers before ClearForm, so resetting the combos
        ' does not cascade through filters and UpdateMe for a closed project.
        If Not Me.TreeViewAdv_CIFS.Root Is Nothing Then
            Me.TreeViewAdv_CIFS.Nodes.Clear()
        End If

        RemoveHandler Me.ComboBox_Controller.SelectedIndexChanged, AddressOf Me.ComboBox_Controller_SelectedIndexChanged
        RemoveHandler Me.ComboBox_Qtree.SelectedIndexChanged, AddressOf Me.ComboBox_Qtree_SelectedIndexChanged
        RemoveHandler Me.ComboBox_Volume.SelectedIndexChanged, AddressOf Me.ComboBox_Volume_SelectedIndexChanged
        Me.ClearForm()
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' A new project was born.
    ''' Handle this event to load data into form elements, and wire them to event handlers.
    ''' </summary>
    ''' <param name="proj">The newly created project</param>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        ' The DataViews and bindings are rebuilt for each project, because they wrap that
        ' project's FilerDS tables.
        MyBase.SetProject(proj)

        ControllerDV = New DataView(Me.FilerDS.Filer)
        VolDV = New DataView(Me.FilerDS.FlexVol)
        QtDV = New DataView(Me.FilerDS.Qtree)

        Me.ComboBox_Controller.DataSource = Me.ControllerDV
        Me.ComboBox_Controller.DisplayMember = "Hostname"
        Me.ComboBox_Controller.ValueMember = "FilerID"

        Me.ComboBox_Volume.DataSource = Me.VolDV
        Me.ComboBox_Volume.DisplayMember = "Name"
        Me.ComboBox_Volume.ValueMember = "FlexVolID"

        Me.ComboBox_Qtree.DataSource = Me.QtDV
        Me.ComboBox_Qtree.DisplayMember = "Name"
        Me.ComboBox_Qtree.ValueMember = "QtreeID"

        ' Both views start filtered on FilerID = -1, which hides every row whose FilerID is not
        ' -1. The real filters are applied when a controller and a volume are chosen.
        Me.VolDV.RowFilter = "FilerID = -1"
        Me.QtDV.RowFilter = "FilerID = -1"

        Me.ComboBox_Controller.SelectedIndex = -1


        'wire up table events
        myACLTable = Me.FilerDS.ACL
        myCIFSTable = Me.FilerDS.CIFSShare
        myControllerTable = Me.FilerDS.Filer
        myStorageSystemTable = Me.FilerDS.StorageSystem
        myFlexvolTable = Me.FilerDS.FlexVol

        ' The combo handlers are deferred until the project has finished loading; see
        ' ProjectInitDone.
        AddHandler project.InitializationComplete, AddressOf Me.ProjectInitDone
    End Sub

    ''' <summary>
    ''' Keeps ACL nodes in step with the ACL table. Deletes are skipped because the code that
    ''' deletes ACL rows also removes their tree nodes itself.
    ''' </summary>
    Private Sub myACLTable_ACLRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.ACLRowChangeEvent) Handles myACLTable.ACLRowChanged

        If e.Action = DataRowAction.Delete Or e.Action = DataRowAction.Commit Then
            Exit Sub
        End If

        ' The node label reads like "Everyone (Full Control)".
        Dim txt As String = e.Row.ACLUserGroup & " (" & e.Row.ACLRight & ")"

        Select Case e.Action
            Case DataRowAction.Add
                ' ACL nodes are placed under the node of their parent share.
                TreeUtils.AddNodeToTree(txt, e.Row.ACL_ID, NodeType.ACL, e.Row.CIFSShareID, NodeType.CIFSShare, Me.TreeViewAdv_CIFS, -1, True)
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ACL_ID, NodeType.ACL, Me.TreeViewAdv_CIFS, txt)
        End Select

    End Sub

    ''' <summary>
    ''' Keeps share nodes in step with the CIFSShare table, labelled as "name - (full path)".
    ''' </summary>
    Private Sub myCIFSTable_CIFSShareRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.CIFSShareRowChangeEvent) Handles myCIFSTable.CIFSShareRowChanged

        Dim txt As String = Nothing

        ' The label is built only for rows still in a table with a computed full path; otherwise
        ' it stays Nothing.
        If e.Row.RowState <> DataRowState.Detached Then
            If Not e.Row.IsexpFullPathNull Then
                txt = e.Row.Name & " - (" & (e.Row.expFullPath) & ")"
            End If
        End If

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    TreeUtils.AddNodeToTree(txt, e.Row.CIFSShareID, NodeType.CIFSShare, e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_CIFS, -1, True)
                Catch
                End Try

            Case DataRowAction.Change
                Dim FileNode As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.CIFSShareID, NodeType.CIFSShare, Me.TreeViewAdv_CIFS.Root, True)

                ' When the share's controller has changed, the node is moved under the new
                ' controller's node before it is relabelled.
                If TreeUtils.GetNodeID(FileNode.Parent) <> e.Row.FilerID Then
                    FileNode.Move(TreeUtils.FindTreeNodeByID(e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_CIFS.Root, True).Nodes)
                End If

                TreeUtils.ChangeTreeNode(e.Row.CIFSShareID, NodeType.CIFSShare, Me.TreeViewAdv_CIFS, txt)
            Case DataRowAction.Delete
                Return
        End Select

    End Sub

    ''' <summary>
    ''' Clusters are root nodes: no parent ID and NodeType.None as the parent type.
    ''' </summary>
    Private Sub myStorageSystemTable_StorageSystemRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowChanged

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    TreeUtils.AddNodeToTree(e.Row.ClusterName, e.Row.ClusterID, NodeType.Cluster, -1, NodeType.None, Me.TreeViewAdv_CIFS, -1, True)
                Catch
                End Try
            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.ClusterID, NodeType.Cluster, Me.TreeViewAdv_CIFS, e.Row.ClusterName)
            Case DataRowAction.Delete
                TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, NodeType.Cluster, Me.TreeViewAdv_CIFS)
        End Select

    End Sub

    ''' <summary>
    ''' Controller nodes are labelled with the hostname and hang under their cluster.
    ''' add_share_via_menu_handler relies on this when it reads the hostname back from the node
    ''' text.
    ''' </summary>
    Private Sub myControllerTable_FilerRowChanged(ByVal sender As Object, ByVal e As FilerDataSet.FilerRowChangeEvent) Handles myControllerTable.FilerRowChanged

        Select Case e.Action
            Case DataRowAction.Add
                Try
                    TreeUtils.AddNodeToTree(e.Row.Hostname, e.Row.FilerID, NodeType.Filer, e.Row.ClusterID, NodeType.Cluster, Me.TreeViewAdv_CIFS, -1, True)
                Catch

                End Try

            Case DataRowAction.Change
                TreeUtils.ChangeTreeNode(e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_CIFS, e.Row.Hostname)

            Case DataRowAction.Delete
                TreeUtils.DeleteTreeNodeByID(e.Row.FilerID, NodeType.Filer, Me.TreeViewAdv_CIFS)
        End Select

    End Sub

    ''' <summary>
    ''' Save the CIFS info, and assoc ACLs
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        'make sure the important controls are set
        If Me.ComboBox_Volume.SelectedIndex = -1 _
        Or Me.ComboBox_Controller.SelectedIndex = -1 _
        Or Me.TextBox_ShareName.Text = "" Then
            ' Guards against the button being clicked while required fields are still empty.
            Exit Sub
        End If

        Dim cifsShare As CIFSShareRow = MakeDataRows()

        ' An unchecked box means the share keeps an Everyone/Full Control ACL, so one is added,
        ' if the share lacks it, through the same path as a manual ACL.
        If CheckBox_deleteEveryFullControl.Checked = False Then
            If cifsShare IsNot Nothing AndAlso Not helper.FindEveryoneFullControlACL(cifsShare.CIFSShareID) Then
                Me.UserGroup = "Everyone"
                Me.ComboBox_ACL.SelectedItem = "Full Control"
                MakeDataRowsACL(cifsShare.CIFSShareID)
            End If
        Else 'delete Everyone and Full Control ACL for this CIFS Share
            ' A checked box removes the Everyone/Full Control ACL if there is one. The tree node
            ' is removed by hand because ACLRowChanged ignores deletes.
            Dim aclRows As ACLRow() = FilerDS.ACL.Select("CIFSShareID = " & cifsShare.CIFSShareID & " AND ACLUserGroup = 'Everyone' AND ACLRight = 'Full Control'")
            If aclRows.Length > 0 Then
                TreeUtils.DeleteTreeNodeByID(aclRows(0).ACL_ID, NodeType.ACL, TreeViewAdv_CIFS)
                aclRows(0).Delete()
                FilerDS.ACL.AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Create a new CIFS share with default vals
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' Clear the CIFS form, and prep for a new CIFS share
    ''' </summary>
    Private Sub ClearForm()
        ' Setting currentRecordID back to -1 first means the UpdateMe calls fired by the field
        ' resets treat the form as a new share.
        Me.currentRecordID = -1
        Me.ComboBox_Controller.SelectedIndex = -1
        Me.ComboBox_Volume.SelectedIndex = -1
        Me.ComboBox_Qtree.SelectedIndex = -1
        OtherPath = ""
        ShareName = ""
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Double-click on an item in the treeview
    ''' </summary>
    Private Sub TreeViewAdv_CIFS_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeViewAdv_CIFS.DoubleClick
        Dim SelTreeNode As TreeNodeAdv = Me.TreeViewAdv_CIFS.SelectedNode

        If (SelTreeNode Is Nothing) Then
            Return
        End If

        ' Cluster and controller nodes do nothing. A share node loads the share form and an ACL
        ' node only switches the enabled group box.
        Select Case TreeUtils.GetNodeType(SelTreeNode)
            Case NodeType.Cluster, NodeType.Filer
            Case NodeType.CIFSShare
                GroupBox_ACLs.Enabled = False
                GroupBox_Share.Enabled = True

                Dim tmpCIFS As FilerDataSet.CIFSShareRow = Me.FilerDS.CIFSShare.FindByCIFSShareID(TreeUtils.GetNodeID(SelTreeNode))
                ' currentRecordID is set before the fields are filled, so the UpdateMe runs they
                ' trigger exclude this share from the duplicate-name check.
                currentRecordID = tmpCIFS.CIFSShareID
                ShareName = tmpCIFS.Name
                ' The same reset-then-set order as in the drag handlers refilters volumes and then
                ' qtrees, so the stored volume and qtree can be found in the lists.
                Me.ComboBox_Controller.SelectedIndex = -1
                Controller = FilerDS.Filer.FindByFilerID(tmpCIFS.FilerID).Hostname

                Me.ComboBox_Volume.SelectedValue = tmpCIFS.VolumeID
                If Not tmpCIFS.QtreeID < 0 Then
                    Qtree = Me.FilerDS.Qtree.FindByQtreeID(tmpCIFS.QtreeID).Name
                End If
                If tmpCIFS.IsPathNull Then
                    OtherPath = ""
                Else
                    OtherPath = tmpCIFS.Path
                End If
                If tmpCIFS.IsAccessBasedEnumerationNull = False Then
                    Me.CheckBox_AccessBaseEnum.Checked = tmpCIFS.AccessBasedEnumeration
                Else
                    Me.CheckBox_AccessBaseEnum.Checked = False
                End If
                ' The box is checked when the share has no Everyone/Full Control ACL, so saving
                ' without changes leaves the ACLs unchanged.
                Me.CheckBox_deleteEveryFullControl.Checked = Not helper.FindEveryoneFullControlACL(tmpCIFS.CIFSShareID)

                ' Forces Change mode, since the share exists even if UpdateMe had just reported a
                ' missing field.
                ASPEN_Util.UpdateSaveButton(Me.Button_Save, ASPEN_Util.SaveMode.Change, "")
            Case NodeType.ACL
                GroupBox_ACLs.Enabled = True
                GroupBox_Share.Enabled = False

        End Select

    End Sub

    ''' <summary>
    ''' RMB MouseUp on the treeview
    ''' </summary>
    Private Sub TreeViewAdv_CIFS_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewAdv_CIFS.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim rmbMenu As New ContextMenu

            Dim myPoint As New Point(e.X, e.Y)
            Dim myNode As TreeNodeAdv = TreeViewAdv_CIFS.GetNodeAtPoint(myPoint)
            Dim mytag As TreeUtils.NodeInfo
            If myNode Is Nothing Then
                ' Right-clicking empty space uses an Others tag, which matches no case below, so
                ' an empty menu is shown.
                mytag = New TreeUtils.NodeInfo(NodeType.Others, 0)
            Else
                mytag = CType(myNode.Tag, TreeUtils.NodeInfo)
                If Not myNode.Equals(TreeViewAdv_CIFS.SelectedNode) Then
                    TreeViewAdv_CIFS.SelectedNode = myNode
                End If
            End If
            ' The point is converted from tree coordinates to this control's coordinates because
            ' the menu is shown relative to Me.
            Dim p As Point = TreeViewAdv_CIFS.PointToScreen(myPoint)
            Dim myp As Point = Me.PointToClient(p)
            rmbMenu.MenuItems.Clear()
            ' The menu handlers read TreeViewAdv_CIFS.SelectedNode, which the right-click on a
            ' node set to it.
            Select Case mytag.Type
                Case NodeType.Filer
                    rmbMenu.MenuItems.Add("Add Share", AddressOf Me.add_share_via_menu_handler)
                Case NodeType.CIFSShare
                    rmbMenu.MenuItems.Add("Add ACL", AddressOf Me.add_acl_via_menu_handler)
                    rmbMenu.MenuItems.Add("Delete Share", AddressOf Me.rm_share_via_menu_handler)
                Case NodeType.ACL
                    rmbMenu.MenuItems.Add("Remove ACL From Share", AddressOf Me.rm_acl_via_menu_handler)
            End Select

            rmbMenu.Show(Me, myp)
        End If
    End Sub

    ''' <summary>
    ''' Clicked on RMB Menu item on  a controller to add a CIFS Share.
    ''' </summary>
    Public Sub add_share_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim controllerNode As TreeNodeAdv = Me.TreeViewAdv_CIFS.SelectedNode
        GroupBox_Share.Enabled = True
        GroupBox_ACLs.Enabled = False
        ' A controller node's text is its hostname, so it can be fed straight into the Controller
        ' property.
        Controller = controllerNode.Text
        Me.ComboBox_Volume.SelectedIndex = -1
        Me.ComboBox_Qtree.SelectedIndex = -1
        OtherPath = ""
        ShareName = ""
        ' -1 makes the next Save add a new share instead of changing the one previously loaded.
        currentRecordID = -1
    End Sub

    ''' <summary>
    ''' Clicked on RMB option to add an ACL
    ''' </summary>
    Public Sub add_acl_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A share node's parent is its controller node, which is how the hostname for the group
        ' box title is found.
        Dim hostname As String = Me.FilerDS.Filer.FindByFilerID(TreeUtils.GetNodeID(Me.TreeViewAdv_CIFS.SelectedNode.Parent)).Hostname
        Dim share As String = Me.FilerDS.CIFSShare.FindByCIFSShareID(TreeUtils.GetNodeID(Me.TreeViewAdv_CIFS.SelectedNode)).Name
        GroupBox_ACLs.Enabled = True
        GroupBox_Share.Enabled = False
        ' The share becomes the target of later ACL adds and ACL duplicate checks.
        currentRecordID = TreeUtils.GetNodeID(Me.TreeViewAdv_CIFS.SelectedNode)
        GroupBox_ACLs.Text = "ACLs - Controller: " & hostname & " - Share: " & share
    End Sub

    ''' <summary>
    ''' Clicked on RMB choice to remove an ACL
    ''' </summary>
    Public Sub rm_acl_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelNode As TreeNodeAdv = Me.TreeViewAdv_CIFS.SelectedNode
        Dim selNodeID As Long = TreeUtils.GetNodeID(SelNode)
        Dim aclRow As FilerDataSet.ACLRow = Me.FilerDS.ACL.FindByACL_ID(selNodeID)
        If Not aclRow Is Nothing Then
            ' The row is deleted and committed, and the node is removed here because ACLRowChanged
            ' ignores deletes.
            aclRow.Delete()
            Me.FilerDS.ACL.AcceptChanges()
        End If
        SelNode.Remove()
    End Sub

    ''' <summary>
    ''' Clicked to remove a CIFS Share
    ''' </summary>
    Public Sub rm_share_via_menu_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SelNode As TreeNodeAdv = Me.TreeViewAdv_CIFS.SelectedNode
        Dim SelNodeID As Long = TreeUtils.GetNodeID(SelNode)
        ' Deleting raises CIFSShareRowDeleting, which removes the share's tree node and resets the
        ' form if that share was open.
        Me.FilerDS.CIFSShare.FindByCIFSShareID(SelNodeID).Delete()
        Me.FilerDS.CIFSShare.AcceptChanges()
        SelNode.Remove()
    End Sub

    ''' <summary>
    ''' A CIFS Share is deleted. So clean up the tree, and display options accordingly
    ''' </summary>
    Private Sub myCIFSTable_CIFSShareRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.CIFSShareRowChangeEvent) Handles myCIFSTable.CIFSShareRowDeleting
        ' Runs before the share row is deleted, while its ID can still be read.
        Dim tn As TreeNodeAdv = TreeUtils.FindTreeNodeByID(e.Row.CIFSShareID, NodeType.CIFSShare, Me.TreeViewAdv_CIFS.Root, True)
        If tn IsNot Nothing Then
            tn.Remove()

            If Me.currentRecordID = e.Row.CIFSShareID Then
                Me.ClearForm()
                Me.GroupBox_ACLs.Enabled = False
                Me.GroupBox_ACLs.Text = "ACLs"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clear the Qtree
    ''' </summary>
    Private Sub Button_ClearQtree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ClearQtree.Click
        Me.ComboBox_Qtree.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Volume name changed
    ''' </summary>
    Private Sub myFlexvolTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles myFlexvolTable.ColumnChanged
        ' Skipped while the project is loading, when names are being filled in rather than
        ' renamed.
        If project.initializing Then
            Return
        End If

        ' Only a volume rename changes share labels, because the volume name is the first segment
        ' of each share's path.
        If e.Column.Caption = "Name" Then
            Dim cifss() As CIFSShareRow = Me.FilerDS.CIFSShare.Select("volumeID=" & e.Row("FlexVolID"))
            For Each share As CIFSShareRow In cifss
                share.AcceptChanges()

                Dim fv As FlexVolRow = share.FlexVolRow
                ' Rebuilds the label the same way UpdateMe builds FullPath; for example, share
                ' data on vol2 with qtree q1 gives "data - (/vol/vol2/q1)". A null or empty path
                ' adds no segment.
                Dim txt As String = "/vol/" & fv.Name
                If Not share.QtreeRow Is Nothing Then
                    txt = txt & "/" & share.QtreeRow.Name
                End If
                If Not share.IsPathNull Then
                    If share.Path <> "" Then
                        txt = txt & "/" & share.Path
                    End If
                End If
                Dim txt2 As String = share.Name & " - (" & txt & ")"
                TreeUtils.ChangeTreeNode(share.CIFSShareID, NodeType.CIFSShare, TreeViewAdv_CIFS, txt2)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs once the project has finished loading. It attaches the combo handlers that SetProject
    ''' left out and applies the controller filter once for the current selection.
    ''' </summary>
    Public Sub ProjectInitDone()
        'wire up form element events
        AddHandler Me.ComboBox_Controller.SelectedIndexChanged, AddressOf Me.ComboBox_Controller_SelectedIndexChanged
        AddHandler Me.ComboBox_Volume.SelectedIndexChanged, AddressOf Me.ComboBox_Volume_SelectedIndexChanged
        AddHandler Me.ComboBox_Qtree.SelectedIndexChanged, AddressOf Me.ComboBox_Qtree_SelectedIndexChanged

        ComboBox_Controller_SelectedIndexChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Removes the cluster node as soon as its row starts being deleted.
    ''' </summary>
    Private Sub myStorageSystemTable_StorageSystemRowDeleting(ByVal sender As Object, ByVal e As FilerDataSet.StorageSystemRowChangeEvent) Handles myStorageSystemTable.StorageSystemRowDeleting
        TreeUtils.DeleteTreeNodeByID(e.Row.ClusterID, NodeType.Cluster, Me.TreeViewAdv_CIFS)
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_deleteEveryFullControl.CheckedChanged
    End Sub


End Class
