Imports CalreRix
Imports CalreRix.SDS_Globals
Imports CalreRix.TreeUtils
Imports CalreRix.FilerDataSet

''' <summary>
''' Lets the user define backup-vault relationships between a source and a destination volume, and
''' keeps them in the shared SnapVault table. Each combo box is bound to its own DataView over the
''' shared FilerDS tables. Picking a controller narrows its volume list, and picking a source volume
''' narrows the source qtree list. Dropping a tree node sets the same properties in that same order.
''' UpdateMe sets the Save button's mode after each change. Save goes through MakeDataRows, which
''' writes the SnapVault row and the destination Qtree row that it links by SnapVaultId. SetProject
''' must run before the selection handlers are wired in ProjectInitDone, and those handlers are
''' removed again in ProjectClosedHandler.
''' </summary>
Public Class UserControl_SnapVault
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' Each combo box gets its own view, so the source and destination lists can be filtered
    ''' independently over the same FlexVol table.
    ''' </summary>
    Private srcVolDV, destVolDV As DataView
    ''' <summary>
    ''' Filtered by source volume, and it hides qtrees that already carry a SnapVaultId.
    ''' </summary>
    Private srcQtDV As DataView
    Private srcControllerDV As DataView
    Private destControllerDV As DataView
    ''' <summary>
    ''' -1 means a new relationship is being entered. Any other value is the SnapVaultID of the row
    ''' loaded into the editor, and it switches Save into update mode.
    ''' </summary>
    Private currentRecordID As Long = -1
    ''' <summary>
    ''' Declared WithEvents so that mySnapVaultTable_RowChanged sees edits to the SnapVault table.
    ''' </summary>
    Private WithEvents mySnapVaultTable As SnapVaultDataTable
    ''' <summary>
    ''' While True, UpdateMe returns at once, so the change events fired by Populate do not reset
    ''' the Save button partway through loading.
    ''' </summary>
    Private isPopulating As Boolean = False
    ''' <summary>
    ''' Raised after the Save button's path has run MakeDataRows.
    ''' </summary>
    Public Event Updated As UpdatedEventHandler
    Public Delegate Sub UpdatedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
  
    Public Property SrcController() As String
        Get
            ' Reads the Hostname column of the selected controller row.
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcController, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SrcController, value)
            'must call Update to make changes
        End Set
    End Property
    Public Property SrcVolume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcVolume, "Name")
        End Get
        Set(ByVal value As String)
            ' An empty or missing name clears the selection instead of searching.
            If value Is Nothing Or value = "" Then
                Me.ComboBoxAdv_SrcVolume.SelectedIndex = -1
                Exit Property
            End If
            ' The volume is looked up inside the selected source controller, so the controller
            ' must be set before this property.
            Dim ctrlID As Long = CType(Me.ComboBoxAdv_SrcController.SelectedValue, Long)
            If ctrlID > -1 Then
                ' Quotes are doubled for the DataTable filter. For example, controller 3 and name
                ' vol'a give the filter Name = 'vol''a' and filerid=3.
                Dim volrows() As FlexVolRow = CType(FilerDS.FlexVol.Select("Name = '" & value.Replace("'", "''") & "' and filerid=" & ctrlID), FlexVolRow())
                ' The selection is set only when exactly one volume matches. If no volume or
                ' several match, the current selection is left as it is.
                If volrows.Length = 1 Then
                    ComboBoxAdv_SrcVolume.SelectedValue = volrows(0).FlexVolID
                End If
            End If
            'must call Update to make changes
        End Set
    End Property

    Public Property SrcQtree() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_SrcQtree, "Name")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_SrcQtree, value)
            'must call Update to make changes
        End Set
    End Property

    Public Property DestController() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_DestController, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(ComboBoxAdv_DestController, value)
            'must call Update to make changes
        End Set
    End Property

    Public Property DestVolume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(ComboBoxAdv_DestVolume, "Name")
        End Get
        Set(ByVal value As String)
            If value Is Nothing Or value = "" Then
                Me.ComboBoxAdv_DestVolume.SelectedIndex = -1
                Exit Property
            End If
            ' The volume is looked up inside the selected destination controller, so the
            ' controller must be set first.
            Dim ctrlID As Long = CType(Me.ComboBoxAdv_DestController.SelectedValue, Long)
            If ctrlID > -1 Then
                ' The filter is built as in the source setter, with the name's quotes doubled.
                Dim volrows() As FlexVolRow = CType(FilerDS.FlexVol.Select("Name = '" & value.Replace("'", "''") & "' and filerid=" & ctrlID), FlexVolRow())
                If volrows.Length = 1 Then
                    ComboBoxAdv_DestVolume.SelectedValue = volrows(0).FlexVolID
                End If
            End If
            'must call Update to make changes
        End Set
    End Property
    Public Property DestQtree() As String
        Get
            ' The destination qtree is free text, not a list pick, because MakeDataRows creates it
            ' as a new qtree.
            Return TextBox_DestQtree.Text
        End Get
        Set(ByVal value As String)
            TextBox_DestQtree.Text = value
            'must call update after setting...
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        ' Both controller lists show every filer. The values are FilerIDs, and the selected ID
        ' drives the volume filters.
        srcControllerDV = New DataView(FilerDS.Filer)
        destControllerDV = New DataView(FilerDS.Filer)
        ComboBoxAdv_DestController.DataSource = destControllerDV
        ComboBoxAdv_SrcController.DataSource = srcControllerDV
        ComboBoxAdv_DestController.DisplayMember = "Hostname"
        ComboBoxAdv_SrcController.DisplayMember = "Hostname"
        ComboBoxAdv_DestController.ValueMember = "FilerID"
        ComboBoxAdv_SrcController.ValueMember = "FilerID"
        srcVolDV = New DataView(FilerDS.FlexVol)
        destVolDV = New DataView(FilerDS.FlexVol)
        srcQtDV = New DataView(FilerDS.Qtree)
        ComboBoxAdv_DestVolume.DataSource = destVolDV
        ComboBoxAdv_SrcVolume.DataSource = srcVolDV
        ComboBoxAdv_DestVolume.DisplayMember = "Name"
        ComboBoxAdv_SrcVolume.DisplayMember = "Name"
        ComboBoxAdv_SrcVolume.ValueMember = "FlexVolID"
        ComboBoxAdv_DestVolume.ValueMember = "FlexVolID"
        ' The filters on ID -1 keep the volume and qtree lists empty until a controller or volume
        ' selection replaces them.
        srcVolDV.RowFilter = "FilerID = -1"
        destVolDV.RowFilter = "FilerID = -1"
        srcQtDV.RowFilter = "VolumeID = -1"

        ComboBoxAdv_SrcQtree.DataSource = srcQtDV
        ComboBoxAdv_SrcQtree.DisplayMember = "Name"
        ComboBoxAdv_SrcQtree.ValueMember = "QtreeID"
        ' The grid is bound to the whole SnapVault table. Every column is hidden, and then only
        ' the two computed path columns are shown.
        DataGridView1.DataSource = FilerDS.SnapVault
        Dim col As DataGridViewColumn
        For Each col In DataGridView1.Columns
            col.Visible = False
        Next
        DataGridView1.Columns("expSrcPath").Visible = True
        DataGridView1.Columns("expSrcPath").DisplayIndex = 0
        DataGridView1.Columns("expSrcPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridView1.Columns("expSrcPath").HeaderText = "Source Path"
        DataGridView1.Columns("expDestPath").Visible = True
        DataGridView1.Columns("expDestPath").DisplayIndex = 1
        DataGridView1.Columns("expDestPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DataGridView1.Columns("expDestPath").HeaderText = "Destination Path"
        ' SnapVaultID stays hidden, but it is still read by the double-click and delete handlers
        ' to find the table row.
        DataGridView1.Columns("SnapVaultID").DisplayIndex = FilerDS.SnapVault.Columns.Count - 1
        DataGridView1.Columns("SnapVaultID").MinimumWidth = 2
        DataGridView1.Columns("SnapVaultID").Width = 2
        DataGridView1.Columns("SnapVaultID").Visible = False
        mySnapVaultTable = FilerDS.SnapVault

        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub

    ''' <summary>
    ''' Does nothing while Populate is running.
    ''' </summary>
    Public Sub UpdateMe()
        If isPopulating Then Exit Sub
        ' First marks Save as valid, in Save mode for a new record or Update mode for a loaded
        ' one. The check below downgrades it to the invalid mode if the form is incomplete.
        ASPEN_Util.UpdateSaveButton(Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.Save, ASPEN_Util.SaveMode.Update), "")
        ' A destination qtree name is always required. A source qtree is required only when Yes is
        ' checked. For example, No checked with a blank source qtree passes, but Yes checked with
        ' a blank source qtree is invalid.
        If SrcVolume = "" Or DestVolume = "" Or SrcController = "" Or _
        DestController = "" Or (RB_qtree.Checked And SrcQtree = "") _
        Or DestQtree = "" Then
            ASPEN_Util.UpdateSaveButton(Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.SaveInvalid, ASPEN_Util.SaveMode.UpdateInvalid), "")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads a stored relationship into the controls for editing.
    ''' </summary>
    Public Sub Populate(ByVal SnapVaultRow As SnapVaultRow)
        'populates UC with data from table row
        Try
            isPopulating = True
            ' Both controllers are deselected first, so that setting their hostnames counts as a
            ' change and refilters their volume lists.
            ComboBoxAdv_SrcController.SelectedIndex = -1
            ComboBoxAdv_DestController.SelectedIndex = -1
            ' Destination values go in the order controller, volume, qtree. The controller change
            ' handler blanks DestQtree, and the volume setter depends on the selected controller.
            DestController = FilerDS.Filer.FindByFilerID(SnapVaultRow.DestFilerID).Hostname
            DestVolume = FilerDS.FlexVol.FindByFlexVolID(SnapVaultRow.DestVolumeID).Name
            If SnapVaultRow.DestQtree <> "" Then DestQtree = SnapVaultRow.DestQtree
            SrcController = FilerDS.Filer.FindByFilerID(SnapVaultRow.SrcFilerID).Hostname
            SrcVolume = FilerDS.FlexVol.FindByFlexVolID(SnapVaultRow.SrcVolumeID).Name
            ' A SrcQtreeID of -1 means the relationship has no source qtree. Checking the radio
            ' button also enables or disables the qtree list.
            If SnapVaultRow.SrcQtreeID >= 0 Then
                RB_qtree.Checked = True
                ' This is set after SrcVolume, because the volume change refilters the qtree view
                ' and clears its selection.
                SrcQtree = FilerDS.Qtree.FindByQtreeID(SnapVaultRow.SrcQtreeID).Name
            Else
                RB_NonQtree.Checked = True
            End If
            currentRecordID = SnapVaultRow.SnapVaultID
            ' A freshly loaded record shows Update as invalid until an edit triggers UpdateMe.
            ASPEN_Util.UpdateSaveButton(Button_Save, ASPEN_Util.SaveMode.UpdateInvalid, "")
            isPopulating = False
        Catch ex As Exception
            isPopulating = False
            MsgBox("The system cannot retrieve the data. Please try again. If the problem persists, please contact Synergy support team.", MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form into a new SnapVault row, or into the loaded one. It also creates or renames
    ''' the destination Qtree row linked to it by SnapVaultId. On a duplicate qtree name it shows an
    ''' error on the textbox and stops before the new row is added.
    ''' </summary>
    Private Sub MakeDataRows()
        ' save the data into a row in the table and mark the table as dirty/changed ...
        Dim aproblem As String
        Dim SnapVaultRow As SnapVaultRow
        ' A new record gets a fresh row. An existing one is opened with BeginEdit so its changes
        ' finish in a single EndEdit.
        If currentRecordID < 0 Then
            SnapVaultRow = FilerDS.SnapVault.NewSnapVaultRow
        Else
            SnapVaultRow = FilerDS.SnapVault.FindBySnapVaultID(currentRecordID)
            SnapVaultRow.BeginEdit()
        End If
        SnapVaultRow.SrcFilerID = CType(ComboBoxAdv_SrcController.SelectedValue, Integer)
        SnapVaultRow.SrcVolumeID = CType(ComboBoxAdv_SrcVolume.SelectedValue, Integer)
        ' With no source qtree picked, -1 is stored, which Populate reads as no qtree.
        If (SrcQtree <> "") Then
            SnapVaultRow.SrcQtreeID = CType(ComboBoxAdv_SrcQtree.SelectedValue, Integer)
        Else
            SnapVaultRow.SrcQtreeID = -1
        End If
        SnapVaultRow.DestFilerID = CType(ComboBoxAdv_DestController.SelectedValue, Integer)
        SnapVaultRow.DestVolumeID = CType(ComboBoxAdv_DestVolume.SelectedValue, Integer)
        If DestQtree <> "" Then SnapVaultRow.DestQtree = DestQtree Else SnapVaultRow.DestQtree = ""
        aproblem = ""
        ' New relationship: the qtree name is checked for a collision on the destination volume.
        ' -1 is passed as the last argument.
        If currentRecordID < 0 Then
            If DestQtree.Trim.Length > 0 Then
                If helper.CheckForNameCollision(SnapVaultRow.DestVolumeID, NodeType.Flexvol, _
                                                DestQtree, NodeType.Qtree, -1) Then
                    ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                    Exit Sub
                Else
                    ' The new destination qtree stores the relationship's ID in SnapVaultId. The
                    ' source qtree filter and the delete handler both rely on that link.
                    Dim DestQtreerow As QtreeRow = FilerDS.Qtree.NewQtreeRow
                    DestQtreerow.Name = SnapVaultRow.DestQtree
                    DestQtreerow.FilerID = SnapVaultRow.DestFilerID
                    DestQtreerow.VolumeID = SnapVaultRow.DestVolumeID
                    DestQtreerow.SnapVaultId = SnapVaultRow.SnapVaultID
                    FilerDS.Qtree.AddQtreeRow(DestQtreerow)
                    FilerDS.Qtree.AcceptChanges()
                End If
            End If
            ' The row is added only after the qtree check passes. The qtree fields are then
            ' blanked, which through TextChanged marks Save invalid again.
            FilerDS.SnapVault.AddSnapVaultRow(SnapVaultRow)
            SrcQtree = ""
            DestQtree = ""
        Else
            ' update qtree
            Dim rows() As QtreeRow = FilerDS.Qtree.Select("SnapVaultId = " & SnapVaultRow.SnapVaultID)
            ' Editing with a linked qtree: the name is checked again only if its name, volume or
            ' filer changed. The linked qtree's own ID is passed where the other paths pass -1.
            If rows.Length > 0 Then
                If Not rows(0).Name = SnapVaultRow.DestQtree Or Not rows(0).VolumeID = SnapVaultRow.DestVolumeID Or _
                    Not rows(0).FilerID = SnapVaultRow.DestFilerID Then
                    If helper.CheckForNameCollision(SnapVaultRow.DestVolumeID, NodeType.Flexvol, _
                                                    DestQtree, NodeType.Qtree, rows(0).QtreeID) Then
                        ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                        SnapVaultRow.CancelEdit()
                        Exit Sub
                    Else
                        rows(0).BeginEdit()
                        rows(0).Name = SnapVaultRow.DestQtree
                        rows(0).FilerID = SnapVaultRow.DestFilerID
                        rows(0).VolumeID = SnapVaultRow.DestVolumeID
                        rows(0).EndEdit()
                        FilerDS.Qtree.AcceptChanges()
                    End If
                End If
            Else
                ' Editing a relationship that has no linked qtree yet: one is created just as for
                ' a new relationship.
                If DestQtree.Trim.Length > 0 Then
                    If helper.CheckForNameCollision(SnapVaultRow.DestVolumeID, NodeType.Flexvol, _
                                                    DestQtree, NodeType.Qtree, -1) Then
                        ErrorProvider1.SetError(TextBox_DestQtree, "Duplicate QTree name")
                        SnapVaultRow.CancelEdit()
                        Exit Sub
                    Else
                        Dim DestQtreerow As QtreeRow = FilerDS.Qtree.NewQtreeRow
                        DestQtreerow.Name = SnapVaultRow.DestQtree
                        DestQtreerow.FilerID = SnapVaultRow.DestFilerID
                        DestQtreerow.VolumeID = SnapVaultRow.DestVolumeID
                        DestQtreerow.SnapVaultId = SnapVaultRow.SnapVaultID
                        FilerDS.Qtree.AddQtreeRow(DestQtreerow)
                        FilerDS.Qtree.AcceptChanges()
                    End If
                End If
            End If
            ' EndEdit raises RowChanged with Change, and mySnapVaultTable_RowChanged then copies
            ' the stored DestQtree back into the textbox.
            SnapVaultRow.EndEdit()
            SnapVaultRow.AcceptChanges()
        End If
        ' After a successful write, Save is left invalid until the next edit.
        ASPEN_Util.UpdateSaveButton(Button_Save, IIf(currentRecordID < 0, ASPEN_Util.SaveMode.SaveInvalid, ASPEN_Util.SaveMode.UpdateInvalid), "")
        ErrorProvider1.Clear()
    End Sub

    ''' <summary>
    ''' Runs only while wired by ProjectInitDone. The volume and qtree selections are cleared before
    ''' the volume list is refiltered to the chosen filer. For example, FilerID 3 gives the filter
    ''' FilerID = 3.
    ''' </summary>
    Private Sub ComboBox_SrcController_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' This exits when no controller is selected, which also covers the direct call from
        ' ProjectInitDone.
        If ComboBoxAdv_SrcController.SelectedValue Is Nothing Then Exit Sub
        ComboBoxAdv_SrcVolume.SelectedIndex = -1
        ComboBoxAdv_SrcQtree.SelectedIndex = -1
        srcVolDV.RowFilter = "FilerID = " & ComboBoxAdv_SrcController.SelectedValue
        UpdateMe()
        'update filter and clear selection
    End Sub
    Private Sub ComboBox_SrcVolume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_SrcVolume.DragDrop
        Dim treeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = _
               e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
        ' The dropped node's ID is a FlexVolID. Its owning FilerID gives the controller to select
        ' before the volume.
        Dim anID As Long = GetNodeID(treeNode)
        Dim fvn As Long = FilerDS.FlexVol.FindByFlexVolID(anID).FilerID
        Try
            ' Deselecting first makes the hostname set below count as a change, so the volume list
            ' is refiltered before the name lookup.
            ComboBoxAdv_SrcController.SelectedIndex = -1
        Catch ex As Exception
            ASPEN_Util.HandleEx(ex)
        End Try
        SrcController = helper.GetHostnamebyFilerID(fvn)
        SrcVolume = FilerDS.FlexVol.FindByFlexVolID(anID).Name
        UpdateMe()
    End Sub

    Private Sub ComboBox_DestVolume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_DestVolume.DragDrop
        Dim treeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = _
               e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
        Dim anID As Long = GetNodeID(treeNode)
        Dim fvn As Long = FilerDS.FlexVol.FindByFlexVolID(anID).FilerID
        ' Works like the source volume drop: the controller is reset, then set, and then the
        ' volume is set by name within it.
        ComboBoxAdv_DestController.SelectedIndex = -1
        DestController = helper.GetHostnamebyFilerID(fvn)
        DestVolume = FilerDS.FlexVol.FindByFlexVolID(anID).Name
        UpdateMe()
    End Sub
    ''' <summary>
    ''' Shared by both volume boxes. A drop is allowed, as Copy, only for a Flexvol tree node.
    ''' Anything else, including data that throws when read, leaves the effect at None.
    ''' </summary>
    Private Sub ComboBox_Volume_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_DestVolume.DragOver, ComboBoxAdv_SrcVolume.DragOver
        Dim myCombobox As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None
        Try
            Dim SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = _
            e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
            If Not SrcTreeNode Is Nothing Then
                Dim myTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = SrcTreeNode.TreeView
                If isDroppable(SrcTreeNode, NodeType.Flexvol) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox_SrcQtree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_SrcQtree.DragDrop
        Dim treeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = _
               e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
        Dim anID As Long = GetNodeID(treeNode)
        ' The qtree row supplies both its volume and its filer. They are set from the outermost
        ' level in, because each setter searches within the level chosen before it.
        Dim volID As Long = FilerDS.Qtree.FindByQtreeID(anID).VolumeID
        Dim ctrlID As Long = FilerDS.Qtree.FindByQtreeID(anID).FilerID
        SrcController = helper.GetHostnamebyFilerID(ctrlID)
        SrcVolume = FilerDS.FlexVol.FindByFlexVolID(volID).Name
        SrcQtree = FilerDS.Qtree.FindByQtreeID(anID).Name
        UpdateMe()
    End Sub
    ''' <summary>
    ''' Accepts only qtree tree nodes and otherwise leaves the effect at None.
    ''' </summary>
    Private Sub ComboBox_SrcQtree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_SrcQtree.DragOver
        Dim myCombobox As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None
        Try
            Dim SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = _
            e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True)
            If Not SrcTreeNode Is Nothing Then
                Dim myTreeView As Syncfusion.Windows.Forms.Tools.TreeViewAdv = SrcTreeNode.TreeView
                If isDroppable(SrcTreeNode, NodeType.Qtree) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ' Return True if it's ok to drop this source treenode on a combobox with myType
    Private Function isDroppable(ByVal SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, _
    ByVal myType As NodeType)
        ' Compares the node's type with the type the target box accepts.
        If GetNodeType(SrcTreeNode) = myType Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ComboBox_SrcVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If ComboBoxAdv_SrcVolume.SelectedValue Is Nothing Then Exit Sub
        ' For example, volume 12 gives VolumeID = 12 And IsNull(SnapVaultId,-1)=-1. This lists
        ' only that volume's qtrees that are not SnapVault destinations.
        srcQtDV.RowFilter = "VolumeID = " & ComboBoxAdv_SrcVolume.SelectedValue & " And IsNull(SnapVaultId,-1)=-1"
        ComboBoxAdv_SrcQtree.SelectedIndex = -1
        UpdateMe()
    End Sub

    Private Sub ComboBox_DestVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateMe()  ' something has changed - assume that it's DestVolume
    End Sub

    Private Sub ComboBox_DestController_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If ComboBoxAdv_DestController.SelectedValue Is Nothing Then Exit Sub
        ' A new destination controller refilters the volumes. It also clears the volume and the
        ' typed qtree name, since both belonged to the old controller.
        destVolDV.RowFilter = "FilerID = " & ComboBoxAdv_DestController.SelectedValue
        ComboBoxAdv_DestVolume.SelectedIndex = -1
        DestQtree = ""
        UpdateMe()
    End Sub

    Private Sub ComboBox_SrcQtree_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateMe()
    End Sub

    Private Sub TextBox_DestQtree_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_DestQtree.TextChanged
        UpdateMe()
    End Sub

    ''' <summary>
    ''' Returns the editor to new-record mode by resetting currentRecordID. The controller
    ''' selections are kept.
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        SrcQtree = ""
        DestQtree = ""
        ComboBoxAdv_SrcVolume.SelectedIndex = -1
        currentRecordID = -1
        ASPEN_Util.UpdateSaveButton(Button_Save, ASPEN_Util.SaveMode.SaveInvalid, "")
    End Sub
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' UpdateMe is re-run so the Enabled check below reflects the current fields, as set by
        ' UpdateSaveButton.
        UpdateMe()
        If Button_Save.Enabled = False Then Exit Sub
        MakeDataRows()
        RaiseEvent Updated(Me, Nothing)
    End Sub


    Private Sub DataGridView_Relationships_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        Console.WriteLine("got dc")
        Dim myDGV As DataGridView = TryCast(sender, DataGridView)
        If myDGV.SelectedRows.Count = 0 Then Exit Sub
        ' The grid is single-select, whole-row, so SelectedRows(0) is the chosen relationship,
        ' found through the hidden ID column.
        Dim id As Long = CType(myDGV.SelectedRows(0).Cells("SnapVaultID").Value, Long) ' use hidden column storing table id
        Dim aRow As SnapVaultRow = FilerDS.SnapVault.FindBySnapVaultID(id)
        Populate(aRow)
        currentRecordID = id
    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        If DataGridView1.SelectedRows.Count <= 0 Then Exit Sub
        Dim ans As MsgBoxResult
        ans = MsgBox("Are you sure you want to delete the selected SnapVault relationship?", _
                     MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, _
                     "Delete SnapVault Relationship?")
        If ans = MsgBoxResult.No Then Exit Sub
        ' The linked destination qtree is deleted before the relationship, while the SnapVaultId
        ' link to find it still exists.
        Dim id As Long = DataGridView1.SelectedRows(0).Cells("SnapVaultID").Value
        'remove qtree first
        If FilerDS.Qtree.Select("SnapVaultId = " & id).Length > 0 Then
            FilerDS.Qtree.Select("SnapVaultId = " & id)(0).Delete()
            FilerDS.Qtree.AcceptChanges()
        End If
        ' If the deleted relationship is loaded in the editor, the form is cleared so
        ' currentRecordID no longer points at it.
        If currentRecordID = id Then Button_Clear_Click(sender, e)
        Dim row As SnapVaultRow = FilerDS.SnapVault.FindBySnapVaultID(id)
        ' AcceptChanges removes the deleted row from the table outright, so it leaves the bound
        ' grid.
        row.Delete()
        FilerDS.SnapVault.AcceptChanges()
    End Sub
    ''' <summary>
    ''' The selection handlers are wired only once project initialization completes. The two direct
    ''' calls then apply the filters for whichever controllers are already selected.
    ''' </summary>
    Private Sub ProjectInitDone(ByVal sender As Object, ByVal e As EventArgs)
        AddHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBox_SrcController_SelectedIndexChanged
        AddHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged
        AddHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBox_SrcVolume_SelectedIndexChanged
        AddHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged
        AddHandler ComboBoxAdv_SrcQtree.SelectedIndexChanged, AddressOf ComboBox_SrcQtree_SelectedIndexChanged
        ComboBox_SrcController_SelectedIndexChanged(Me, Nothing)
        ComboBox_DestController_SelectedIndexChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Turning the qtree option off disables the list and drops its selection, so MakeDataRows
    ''' stores -1 for the source qtree.
    ''' </summary>
    Private Sub RB_qtree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_qtree.CheckedChanged
        If RB_qtree.Checked = True Then
            ComboBoxAdv_SrcQtree.Enabled = True
        Else
            ComboBoxAdv_SrcQtree.Enabled = False
            ComboBoxAdv_SrcQtree.SelectedIndex = -1
        End If
    End Sub

    Private Sub RB_NonQtree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_NonQtree.CheckedChanged
        If RB_NonQtree.Checked = True Then
            ComboBoxAdv_SrcQtree.Enabled = False
            ComboBoxAdv_SrcQtree.SelectedIndex = -1
        Else
            ComboBoxAdv_SrcQtree.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Each handler added in ProjectInitDone is removed here, so a later InitializationComplete
    ''' wires each one only once.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        RemoveHandler ComboBoxAdv_SrcController.SelectedIndexChanged, AddressOf ComboBox_SrcController_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_SrcVolume.SelectedIndexChanged, AddressOf ComboBox_SrcVolume_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_SrcQtree.SelectedIndexChanged, AddressOf ComboBox_SrcQtree_SelectedIndexChanged
    End Sub
    ' change destination qtree to match destination qtree in snapvault
    Private Sub mySnapVaultTable_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles mySnapVaultTable.RowChanged
        ' Only edits count, not additions or deletions, and only while a record is loaded. This
        ' keeps the textbox in line with the DestQtree value just stored.
        If (e.Action = DataRowAction.Change) AndAlso currentRecordID > -1 Then
            Dim SnapVaultRow As SnapVaultRow = e.Row
            DestQtree = SnapVaultRow.DestQtree
        End If
    End Sub
End Class
