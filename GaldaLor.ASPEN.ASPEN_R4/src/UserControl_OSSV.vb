Imports Syncfusion
Imports Syncfusion.Windows.Forms.Tools
Imports Array2Tree_namespace
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Ports
Imports CalreRix.SDSEnums
Imports CalreRix
Imports CalreRix.SDS_Globals

''' <summary>
''' Lets the user build, edit and delete rows of FilerDS.OSSV, each linking a source host and path
''' to a destination controller, flex volume and qtree. SetProject binds the combo boxes and grid to
''' views over the project's dataset, and the destination controller and volume change handlers are
''' attached only in ProjInitDone, after the project raises InitializationComplete, and detached
''' when it closes. Every input change calls UpdateMe, which enables Save only when all five inputs
''' are filled. currentRecordID decides whether Save adds a new row or edits the one picked in the
''' grid; drag handlers fill the combos from tree nodes of host or volume type.
''' </summary>
Public Class UserControl_OSSV
    Inherits SDSBaseUserControl

    Dim srcVolDV As DataView
    ''' <summary>
    ''' Feeds the destination volume combo; its RowFilter is narrowed to the chosen controller's
    ''' FilerID so only that controller's volumes are listed.
    ''' </summary>
    Dim destVolDV As DataView
    Dim srcQtDV As DataView

    Dim srcControllerDV As DataView
    Dim destControllerDV As DataView
    Dim srcHostDV As DataView

    ''' <summary>
    ''' -1 means the inputs describe a new relationship; any other value is the OSSVID of the row
    ''' being edited, set by the grid double-click and read by MakeDataRows and UpdateMe.
    ''' </summary>
    Private currentRecordID As Long = -1

    ''' <summary>
    ''' Raised after every Save, with Nothing as the event args.
    ''' </summary>
    Public Event Updated(ByVal sender As Object, ByVal e As System.EventArgs)

#Region "Properties"

    ''' <summary>
    ''' Reads the selected host's Hostname text; the setter selects by hostname through ASPEN_Util.
    ''' </summary>
    Public Property SrcHost() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBoxAdv_SrcHost, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBoxAdv_SrcHost, value)
        End Set
    End Property

    Public Property DestController() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBoxAdv_DestController, "Hostname")
        End Get
        Set(ByVal value As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBoxAdv_DestController, value)
        End Set
    End Property

    Public Property DestVolume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBoxAdv_DestVolume, "Name")
        End Get

        Set(ByVal value As String)
            If value Is Nothing Or value = "" Then
                Me.ComboBoxAdv_DestVolume.SelectedIndex = -1
            Else
                ' Single quotes are doubled so a name containing one does not break the filter
                ' expression. Select returns an empty array when no volume has that name, so (0)
                ' throws; with duplicate names the first match wins.
                Dim volume As FilerDataSet.FlexVolRow = FilerDS.FlexVol.Select("Name = '" + value.Replace("'", "''") + "'")(0)
                Me.ComboBoxAdv_DestVolume.SelectedValue = volume.FlexVolID
            End If
        End Set
    End Property
    Public Property DestQtree() As String
        Get
            Return Me.TextBox_DestQtree.Text
        End Get
        Set(ByVal value As String)
            Me.TextBox_DestQtree.Text = value
        End Set
    End Property

    Public Property SrcPath() As String
        Get
            Return Me.TextBox_SrcPath.Text
        End Get
        Set(ByVal value As String)
            Me.TextBox_SrcPath.Text = value
        End Set
    End Property
#End Region


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The views and grid bindings below are all built over FilerDS, after the base call has run.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)

        srcControllerDV = New DataView(FilerDS.Filer)
        destControllerDV = New DataView(FilerDS.Filer)
        srcHostDV = New DataView(FilerDS.Host)

        Me.ComboBoxAdv_DestController.DataSource = destControllerDV
        Me.ComboBoxAdv_SrcHost.DataSource = srcHostDV


        Me.ComboBoxAdv_DestController.DisplayMember = "Hostname"
        Me.ComboBoxAdv_SrcHost.DisplayMember = "Hostname"

        Me.ComboBoxAdv_DestController.ValueMember = "FilerID"
        Me.ComboBoxAdv_SrcHost.ValueMember = "HostID"

        srcVolDV = New DataView(FilerDS.FlexVol)
        destVolDV = New DataView(FilerDS.FlexVol)
        srcQtDV = New DataView(FilerDS.Qtree)

        Me.ComboBoxAdv_DestVolume.DataSource = destVolDV
        Me.ComboBoxAdv_DestVolume.DisplayMember = "Name"
        Me.ComboBoxAdv_DestVolume.ValueMember = "FlexVolID"

        ' These filters start the views on FilerID -1 until
        ' ComboBox_DestController_SelectedIndexChanged replaces the destination filter with the
        ' selected controller's ID.
        srcVolDV.RowFilter = "FilerID = -1"
        destVolDV.RowFilter = "FilerID = -1"
        srcQtDV.RowFilter = "VolumeID = -1"

        ' The grid binds straight to the OSSV table; the Columns("...") lookups below throw if the
        ' table lacks those column names.
        Me.DataGridView1.DataSource = FilerDS.OSSV

        Dim col As DataGridViewColumn
        For Each col In Me.DataGridView1.Columns
            col.Visible = False
        Next

        'source path
        Me.DataGridView1.Columns("expSrcPath").Visible = True
        Me.DataGridView1.Columns("expSrcPath").DisplayIndex = 0
        Me.DataGridView1.Columns("expSrcPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns("expSrcPath").HeaderText = "Source Path"

        'destination path
        Me.DataGridView1.Columns("expDestPath").Visible = True
        Me.DataGridView1.Columns("expDestPath").DisplayIndex = 1
        Me.DataGridView1.Columns("expDestPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns("expDestPath").HeaderText = "Destination Path"

        'puts the OSSVId column at the end
        Me.DataGridView1.Columns("OSSVID").DisplayIndex = FilerDS.OSSV.Columns.Count - 1
        Me.DataGridView1.Columns("OSSVID").MinimumWidth = 2
        Me.DataGridView1.Columns("OSSVID").Width = 2
        Me.DataGridView1.Columns("OSSVID").Visible = False

        AddHandler project.InitializationComplete, AddressOf Me.ProjInitDone
    End Sub


    ''' <summary>
    ''' The first call sets Save or Update mode from currentRecordID; the second overrides it with
    ''' the disabled variant if any input is empty. For example, editing record 7 with a blank qtree
    ''' ends in DisableOnUpdate.
    ''' </summary>
    Public Sub UpdateMe()
        ASPEN_Util.UpdateSaveButton(Button_Save, CInt(IIf((currentRecordID < 0), ASPEN_Util.SaveMode.Save, ASPEN_Util.SaveMode.Update)), "")
        If SrcPath = "" Or DestVolume = "" Or SrcHost = "" _
            Or DestController = "" Or DestQtree = "" Then
            ASPEN_Util.UpdateSaveButton(Button_Save, CInt(IIf((currentRecordID < 0), ASPEN_Util.SaveMode.DisableOnSave, ASPEN_Util.SaveMode.DisableOnUpdate)), "")
        End If
    End Sub

    ''' <summary>
    ''' Order matters: setting DestController runs the controller handler, which refilters the
    ''' volume list and clears volume and qtree, so those are set afterwards; likewise a host change
    ''' clears SrcPath, so the path is set after the host. A missing filer or host row makes
    ''' .Hostname throw, which ends in the message box.
    ''' </summary>
    Public Sub Populate(ByVal OSSVrow As FilerDataSet.OSSVRow)

        Try

            Me.ComboBoxAdv_SrcHost.SelectedIndex = -1

            Me.ComboBoxAdv_DestController.SelectedIndex = -1

            DestController = FilerDS.Filer.FindByFilerID(OSSVrow.DestFilerID).Hostname
            Me.ComboBoxAdv_DestVolume.SelectedValue = OSSVrow.DestVolumeID

            If OSSVrow.DestQtree <> "" Then
                Me.DestQtree = OSSVrow.DestQtree
            End If


            SrcHost = FilerDS.Host.FindByHostID(OSSVrow.SrcHostID).Hostname

            If Not OSSVrow.IsSrcPathNull Then
                SrcPath = OSSVrow.SrcPath
            End If

        Catch myE As Exception
            MsgBox("The system cannot retrieve the data. Please try again. If the problem persists, please contact Synergy support team.", , "Error")

        End Try


    End Sub

    ''' <summary>
    ''' Reuses one routine for both modes: a fresh row when currentRecordID is -1, otherwise the
    ''' existing row wrapped in BeginEdit/EndEdit.
    ''' </summary>
    Private Sub MakeDataRows()
        Dim erMsg As String
        Dim newRow As FilerDataSet.OSSVRow

        If currentRecordID < 0 Then
            newRow = FilerDS.OSSV.NewOSSVRow()
        Else
            newRow = FilerDS.OSSV.FindByOSSVID(currentRecordID)
            newRow.BeginEdit()
        End If


        ' CInt on the selected values throws if a combo has no selection; UpdateMe keeps Save
        ' disabled in that state.
        newRow.SrcHostID = CInt(Me.ComboBoxAdv_SrcHost.SelectedValue)
        newRow.SrcPath = SrcPath
        newRow.DestFilerID = CInt(Me.ComboBoxAdv_DestController.SelectedValue)
        newRow.DestVolumeID = CInt(Me.ComboBoxAdv_DestVolume.SelectedValue)
        If Me.DestQtree <> "" Then
            newRow.DestQtree = DestQtree
        Else
            newRow.DestQtree = ""
        End If

        erMsg = ""

        ' After an add, only path and qtree are cleared, so host, controller and volume stay
        ' selected for the next entry. After an edit, AcceptChanges marks the row unchanged, and
        ' currentRecordID is kept, so further Saves keep updating that row.
        If currentRecordID < 0 Then
            FilerDS.OSSV.AddOSSVRow(newRow)
            Me.SrcPath = ""
            DestQtree = ""
        Else
            newRow.EndEdit()
            newRow.AcceptChanges()
        End If

        UpdateMe()
    End Sub

    ''' <summary>
    ''' The dropped node's ID is taken as a HostID. Resetting to -1 first makes the hostname
    ''' assignment a real selection change, so the path is cleared even when the same host is
    ''' dropped again.
    ''' </summary>
    Private Sub ComboBoxAdv_SrcHost_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_SrcHost.DragDrop
        Dim HostID As Long
        Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
        HostID = TreeUtils.GetNodeID(SrcTreeNode)
        Me.ComboBoxAdv_SrcHost.SelectedIndex = -1

        SrcHost = helper.GetHostnamebyHostID(CStr(HostID))
        UpdateMe()

    End Sub

    Private Sub ComboBox_SrcHost_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxAdv_SrcHost.SelectedIndexChanged
        ' Resets to index -1 land here with no value and leave the path alone; any real host
        ' change clears it, since the path belongs to the previous host.
        If ComboBoxAdv_SrcHost.SelectedValue Is Nothing Then Exit Sub

        SrcPath = ""
        UpdateMe()
    End Sub

    ''' <summary>
    ''' The node ID is a FlexVolID, and its FilerID picks the controller. The controller is set
    ''' first because its handler refilters the volume list and clears the volume; selecting the
    ''' volume afterwards keeps it.
    ''' </summary>
    Private Sub ComboBox_DestVolume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_DestVolume.DragDrop
        Dim FilerID As Long
        Dim VolID As Long
        Dim SrcTreeNode As TreeNodeAdv = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
        VolID = TreeUtils.GetNodeID(SrcTreeNode)
        FilerID = FilerDS.FlexVol.FindByFlexVolID(CInt(VolID)).FilerID

        Me.ComboBoxAdv_DestController.SelectedIndex = -1

        DestController = helper.GetHostnamebyFilerID(CStr(FilerID))
        ComboBoxAdv_DestVolume.SelectedValue = VolID
        UpdateMe()

    End Sub


    Private Sub ComboBox_Volume_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_DestVolume.DragOver
        Dim cb As System.Windows.Forms.ComboBox = TryCast(sender, System.Windows.Forms.ComboBox)
        ' Defaults to no drop; only a node of type OSSV_dest_volume gets Copy, and any exception
        ' while reading the drag data leaves the effect at None.
        e.Effect = DragDropEffects.None
        Dim SrcTreeNode As TreeNodeAdv
        Try
            SrcTreeNode = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
            If Not SrcTreeNode Is Nothing Then
                Dim tv As TreeViewAdv = SrcTreeNode.TreeView
                If isDroppable(SrcTreeNode, NodeType.OSSV_dest_volume) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch eE As Exception

        End Try

    End Sub

    Private Sub ComboBox_Srchost_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBoxAdv_SrcHost.DragOver
        Dim cb As System.Windows.Forms.ComboBox = TryCast(sender, System.Windows.Forms.ComboBox)
        ' Same check as the volume target, accepting only Filer_Host nodes.
        e.Effect = DragDropEffects.None
        Dim SrcTreeNode As TreeNodeAdv
        Try
            SrcTreeNode = CType(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), TreeNodeAdv)
            If Not SrcTreeNode Is Nothing Then
                Dim tv As TreeViewAdv = SrcTreeNode.TreeView
                If isDroppable(SrcTreeNode, NodeType.Filer_Host) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch eE As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Compares the type TreeUtils reports for the node with the expected type.
    ''' </summary>
    Private Function isDroppable(ByVal SrcTreeNode As TreeNodeAdv, ByVal myType As NodeType)
        If TreeUtils.GetNodeType(SrcTreeNode) = myType Then
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' Wired up in ProjInitDone rather than by Handles, like the controller handler below.
    ''' </summary>
    Private Sub ComboBox_DestVolume_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateMe()
    End Sub

    Private Sub ComboBox_DestController_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If ComboBoxAdv_DestController.SelectedValue Is Nothing Then Exit Sub

        ' The selected FilerID is concatenated into the filter, e.g. 12 gives "FilerID = 12".
        ' Volume and qtree are cleared because they belonged to the previous controller.
        destVolDV.RowFilter = "FilerID = " & ComboBoxAdv_DestController.SelectedValue
        ComboBoxAdv_DestVolume.SelectedIndex = -1
        DestQtree = ""
        UpdateMe()

    End Sub

    Private Sub ComboBox_SrcQtree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        UpdateMe()

    End Sub

    Private Sub TextBox_DestQtree_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_DestQtree.TextChanged

        UpdateMe()

    End Sub

    ''' <summary>
    ''' Returns to new-record mode without touching the host, controller or volume selections.
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        SrcPath = ""
        DestQtree = ""
        currentRecordID = -1
        UpdateMe()
    End Sub

    ''' <summary>
    ''' The row is written first, so Updated listeners see the changed table.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        MakeDataRows()
        RaiseEvent Updated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Handles DoubleClick anywhere on the grid; with MultiSelect off there is at most one selected
    ''' row. currentRecordID is set after Populate, so the next Save updates this row.
    ''' </summary>
    Private Sub DataGridView_Relationships_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick

        Dim dgv As DataGridView = TryCast(sender, DataGridView)
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        Dim byID As Long = dgv.SelectedRows(0).Cells("OSSVID").Value
        Dim srcRow As FilerDataSet.OSSVRow = FilerDS.OSSV.FindByOSSVID(CInt(byID))
        Me.Populate(srcRow)

        currentRecordID = byID
        UpdateMe()

    End Sub

    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        If Me.DataGridView1.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        If MsgBox("Are you sure you want to delete the selected OSSV relationship?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Delete OSSV Relationship?") = MsgBoxResult.Yes Then
            ' Only the first selected row is deleted, found by its hidden OSSVID cell.
            Dim byID As Long = Me.DataGridView1.SelectedRows(0).Cells("OSSVID").Value
            Dim row As FilerDataSet.OSSVRow
            row = FilerDS.OSSV.FindByOSSVID(byID)

            row.Delete()

            'To get the deleted row to go away
            FilerDS.OSSV.AcceptChanges()

            If byID = currentRecordID Then
                currentRecordID = -1
                UpdateMe()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Clears the source inputs, then attaches the two handlers; until then, controller and volume
    ''' changes do not refilter or re-evaluate Save. The direct call applies the volume filter for
    ''' whichever controller is selected at that point.
    ''' </summary>
    Private Sub ProjInitDone(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.ComboBoxAdv_SrcHost.SelectedIndex = -1
        Me.TextBox_SrcPath.Text = ""

        AddHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged
        AddHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged

        ComboBox_DestController_SelectedIndexChanged(Me, Nothing)

    End Sub

    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)

        ' Detaching here keeps a closing project from triggering these handlers, and stops
        ' ProjInitDone from adding a second copy, which would make each handler run twice, when
        ' the next project initializes.
        RemoveHandler ComboBoxAdv_DestController.SelectedIndexChanged, AddressOf ComboBox_DestController_SelectedIndexChanged
        RemoveHandler ComboBoxAdv_DestVolume.SelectedIndexChanged, AddressOf ComboBox_DestVolume_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Path edits re-evaluate whether Save can be enabled.
    ''' </summary>
    Private Sub TextBox_SrcPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SrcPath.TextChanged
        UpdateMe()
    End Sub
End Class
