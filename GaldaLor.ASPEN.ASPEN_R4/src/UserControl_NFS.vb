Imports System.ComponentModel
Imports CalreRix

''' <summary>
''' Edits the rows of the project's NFSExport table through three data-bound combo boxes and
''' free-text path and option fields. The volume and qtree lists are DataViews whose RowFilter
''' follows the selected controller and volume. Their SelectedIndexChanged handlers are attached
''' only when the project raises InitializationComplete and are removed when it closes.
''' currentRecordID decides whether Save adds a new row or updates the row loaded by Populate.
''' UpdateMe runs after every change to rebuild the full path and the Save button mode. Dropping a
''' tree node fills the combos from that node's ID.
''' </summary>
Public Class UserControl_NFS
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' Volumes filtered by the FilerID of the selected controller; the filter is rewritten by the
    ''' controller handler.
    ''' </summary>
    Private VolDV As DataView
    ''' <summary>
    ''' Qtrees filtered by the VolumeID of the selected volume; the filter is rewritten by the
    ''' volume handler.
    ''' </summary>
    Private QtDV As DataView
    Private ControllerDV As DataView
    ''' <summary>
    ''' -1 means no row is loaded, so Save adds a new row; otherwise this holds the ExportID being
    ''' edited. Populate and the grid double-click set it, and Clear resets it.
    ''' </summary>
    Private currentRecordID As Long = -1
    ''' <summary>
    ''' Raised after Save has written the row, before the form is cleared.
    ''' </summary>
    Public Event Updated(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Public Property Controller() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_Controller, "Hostname")
        End Get
        Set(ByVal mySer As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_Controller, mySer)
        End Set
    End Property
    Public Property Volume() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_Volume, "Name")
        End Get
        Set(ByVal myVal As String)
            If (myVal Is Nothing) Or (myVal = "") Then
                Me.ComboBox_Volume.SelectedIndex = -1

            Else

                ' The name is looked up only within the currently selected controller, so
                ' Controller must be set before Volume; if no filer ID is found, the selection is
                ' left unchanged.
                Dim filerid As Long = helper.GetFilerIDbyHostname(Me.Controller)
                If filerid > -1 Then
                    ' does the given volume exist in the dataset 
                    Dim filters() As CalreRix.FilerDataSet.FlexVolRow
                    ' Single quotes are doubled for the filter syntax, e.g. vol'a becomes
                    ' 'vol''a'. A volume is selected only on exactly one match; no match or
                    ' duplicates leave the combo as it was.
                    filters = Me.FilerDS.FlexVol.Select("Name = '" & myVal.Replace("'", "''") & "' and filerID=" & filerid)
                    If filters.Length = 1 Then
                        ' set the ID into the control
                        Me.ComboBox_Volume.SelectedValue = filters(0).FlexVolID
                    End If

                End If
            End If
        End Set
    End Property
    Public Property Qtree() As String
        Get
            Return ASPEN_Util.GetComboBoxValue(Me.ComboBox_Qtree, "Name")
        End Get
        Set(ByVal newVal As String)
            ASPEN_Util.SetComboBoxValue(Me.ComboBox_Qtree, newVal)
        End Set
    End Property
    Public Property OtherPath() As String
        Get
            Return Me.TextBox_OtherPath.Text
        End Get
        Set(ByVal myString As String)
            Me.TextBox_OtherPath.Text = myString
        End Set
    End Property
    ''' <summary>
    ''' Filled only by UpdateMe; its text box is disabled, so the user cannot type into it.
    ''' </summary>
    <Description("Name of the qtree"), Category("GaldaLor")> _
    Public Property FullPath() As String
        Get
            Return Me.TextBox_FullPath.Text
        End Get
        Set(ByVal myString As String)
            Me.TextBox_FullPath.Text = myString
        End Set
    End Property
    Public Property Export() As String
        Get
            Return Me.TextBox_Export.Text
        End Get
        Set(ByVal myString As String)
            Me.TextBox_Export.Text = myString
        End Set
    End Property

    ''' <summary>
    ''' Selecting a controller narrows the volume list to that filer and clears the volume and
    ''' qtree, so no pick from another controller survives. After a reset to index -1, SelectedValue
    ''' is Nothing and the old filter is kept.
    ''' </summary>
    Private Sub ComboBox_Controller_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.ComboBox_Controller.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' For FilerID 7 the filter becomes "FilerID = 7".
        VolDV.RowFilter = "FilerID = " & Me.ComboBox_Controller.SelectedValue

        ' With nothing selected, the volume handler exits at its Nothing check, so only the later
        ' UpdateMe refreshes the path.
        Me.ComboBox_Volume.SelectedIndex = -1

        Me.ComboBox_Qtree.SelectedIndex = -1

        UpdateMe()
    End Sub
    ''' <summary>
    ''' A dropped volume node is resolved by its ID to its filer, and the combos are then set from
    ''' top to bottom.
    ''' </summary>
    Private Sub ComboBox_Volume_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragDrop

        Dim tr As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim volumeid As Long = TreeUtils.GetNodeID(tr)
        Dim filerid As Long = Me.FilerDS.FlexVol.FindByFlexVolID(volumeid).FilerID

        Try
            ' The reset makes setting Controller below a real index change, so the controller
            ' handler re-filters VolDV to this filer before the volume's SelectedValue is set.
            Me.ComboBox_Controller.SelectedIndex = -1
        Catch ex As Exception
            ' exception due to no selected items
            ASPEN_Util.HandleEx(ex)
        End Try
        Me.Controller = helper.GetHostnamebyFilerID(filerid)
        ' this set will activate the handlers
        Me.ComboBox_Volume.SelectedValue = volumeid
        UpdateMe()
    End Sub
    ''' <summary>
    ''' Offers Copy only when the data is a tree node of type FlexVol. Any other data, or an
    ''' exception while reading it, leaves the effect None and refuses the drop.
    ''' </summary>
    Private Sub ComboBox_Volume_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Volume.DragOver
        Dim comboBoxDV As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None
        Try
            Dim tr As Syncfusion.Windows.Forms.Tools.TreeNodeAdv _
                = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
            If tr IsNot Nothing Then
                Dim td As Syncfusion.Windows.Forms.Tools.TreeViewAdv = tr.TreeView
                If isDroppable(tr, SDS_Globals.NodeType.FlexVol) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub ComboBox_Volume_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.ComboBox_Volume.SelectedValue Is Nothing Then
            Exit Sub
        End If

        ' For FlexVolID 12 the qtree filter becomes "VolumeID = 12".
        QtDV.RowFilter = "VolumeID = " & Me.ComboBox_Volume.SelectedValue


        Me.ComboBox_Qtree.SelectedIndex = -1

        UpdateMe()
    End Sub
    ''' <summary>
    ''' The order controller, then volume, then qtree is required: each handler clears the combos
    ''' below it, so the qtree must be set last.
    ''' </summary>
    Private Sub ComboBox_Qtree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragDrop

        Dim tr As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
        Dim qtreeId As Long = TreeUtils.GetNodeID(tr)
        Dim volumeid As Long = Me.FilerDS.Qtree.FindByQtreeID(qtreeId).VolumeID
        Dim filerid As Long = Me.FilerDS.Qtree.FindByQtreeID(qtreeId).FilerID

        Me.ComboBox_Controller.SelectedIndex = -1
        Me.Controller = helper.GetHostnamebyFilerID(filerid)
        Me.ComboBox_Volume.SelectedValue = volumeid
        Me.Qtree = Me.FilerDS.Qtree.FindByQtreeID(qtreeId).Name

        UpdateMe()
    End Sub
    ''' <summary>
    ''' Same check as the volume combo, accepting only Qtree nodes.
    ''' </summary>
    Private Sub ComboBox_Qtree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ComboBox_Qtree.DragOver
        Dim comboBoxDV As ComboBox = TryCast(sender, ComboBox)
        e.Effect = DragDropEffects.None
        Try
            Dim tr As Syncfusion.Windows.Forms.Tools.TreeNodeAdv _
                = DirectCast(e.Data.GetData("Syncfusion.Windows.Forms.Tools.TreeNodeAdv", True), Syncfusion.Windows.Forms.Tools.TreeNodeAdv)
            If tr IsNot Nothing Then
                Dim td As Syncfusion.Windows.Forms.Tools.TreeViewAdv = tr.TreeView
                If isDroppable(tr, SDS_Globals.NodeType.Qtree) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub ComboBox_Qtree_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        UpdateMe()
    End Sub
    Private Sub TextBox_Export_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Export.TextChanged
        UpdateMe()
    End Sub
    Private Sub TextBox_OtherPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_OtherPath.TextChanged
        UpdateMe()
    End Sub
    ''' <summary>
    ''' After a valid save the form is cleared, which resets currentRecordID so the next Save adds a
    ''' new row.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        If FormValidate() Then
            MakeDataRows()
            RaiseEvent Updated(Me, Nothing)
            Button_Clear_Click(Me.Button_Clear, e)
        End If
    End Sub
    ''' <summary>
    ''' Clearing the controller leaves VolDV's filter as it was, because the controller handler
    ''' exits when nothing is selected.
    ''' </summary>
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        Me.ComboBox_Controller.SelectedIndex = -1
        Me.ComboBox_Volume.SelectedIndex = -1
        Me.ComboBox_Qtree.SelectedIndex = -1
        Me.OtherPath = ""
        Me.Export = ""
        Me.currentRecordID = -1
        UpdateMe()

    End Sub
    ''' <summary>
    ''' The grid has MultiSelect off, so only the first selected row is deleted.
    ''' </summary>
    Private Sub Button_DeleteExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DeleteExport.Click
        If Me.DataGridView1.SelectedRows.Count > 0 Then
            Dim result As Integer = MsgBox("Are you sure you want to delete the selected NFS exports?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Delete NFS Export?")
            If result = MsgBoxResult.Yes Then
                Dim nfsExportRow As CalreRix.FilerDataSet.NFSExportRow
                Dim ID As Long = CLng(Me.DataGridView1.SelectedRows(0).Cells("ExportID").Value)
                nfsExportRow = Me.FilerDS.NFSExport.FindByExportID(ID)
                nfsExportRow.Delete()
                ' AcceptChanges right after Delete removes the row from the table, so the bound
                ' grid drops it at once.
                Me.FilerDS.NFSExport.AcceptChanges()
                ' When the deleted row is the one being edited, clearing keeps a later Save from
                ' looking up an ExportID that is gone.
                If Me.currentRecordID = ID Then
                    'need to clear
                    Button_Clear_Click(Me.Button_Clear, e)
                End If
            End If
        End If
    End Sub
    Private Function isDroppable(ByVal SrcTreeNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv, ByVal myType As CalreRix.SDS_Globals.NodeType)
        If TreeUtils.GetNodeType(SrcTreeNode) = myType Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Example: volume vol1, qtree q1 and other path data give /vol/vol1/q1/data. With no volume
    ''' the path is empty, even if a qtree or path is set.
    ''' </summary>
    Public Sub UpdateMe()
        ASPEN_Util.UpdateSaveButton(Me.Button_Save, IIf(currentRecordID < 0, CalreRix.ASPEN_Util.SaveMode.AddNew, CalreRix.ASPEN_Util.SaveMode.Update), "")
        If Not (Me.Volume = "") Then
            Me.FullPath() = "/vol/" & Me.Volume()
            If Not (Me.Qtree = "") Then Me.FullPath &= "/" & Me.Qtree
            If Not (Me.OtherPath = "") Then Me.FullPath &= "/" & Me.OtherPath
        Else
            Me.FullPath() = ""
        End If
    End Sub
    ''' <summary>
    ''' Clearing first resets every field. The controller, volume and qtree are then set in that
    ''' order so that each handler's filtering runs before the next value is chosen.
    ''' </summary>
    Public Sub Populate(ByVal NFS_Row As CalreRix.FilerDataSet.NFSExportRow)
        Button_Clear_Click(Nothing, Nothing)
        currentRecordID = NFS_Row.ExportID

        Me.Controller = Me.FilerDS.Filer.FindByFilerID(NFS_Row.FilerID).Hostname
        Me.ComboBox_Volume.SelectedValue = NFS_Row.VolumeID
        Me.Qtree = NFS_Row.expQtree
        Me.Export = NFS_Row.ExportString
        Me.OtherPath = NFS_Row.Path
    End Sub
    ''' <summary>
    ''' Updates the loaded row in place, or builds a new one and adds it to the table.
    ''' </summary>
    Public Sub MakeDataRows()
        Dim newRow As CalreRix.FilerDataSet.NFSExportRow
        If currentRecordID < 0 Then
            newRow = Me.FilerDS.NFSExport.NewNFSExportRow
        Else
            newRow = Me.FilerDS.NFSExport.FindByExportID(Me.currentRecordID)
            newRow.BeginEdit()
        End If

        newRow.FilerID = Me.ComboBox_Controller.SelectedValue
        newRow.VolumeID = Me.ComboBox_Volume.SelectedValue
        ' An empty qtree or other path stores the column's default (-1, ""), so an edited export
        ' drops the qtree and path it had. An empty export string leaves that column as it was.
        If Not Me.Qtree = "" Then newRow.QtreeID = Me.ComboBox_Qtree.SelectedValue Else newRow.QtreeID = -1
        If Not Me.OtherPath = "" Then newRow.Path = Me.OtherPath Else newRow.Path = ""
        If Not Me.Export = "" Then newRow.ExportString = Me.Export
        If currentRecordID < 0 Then
            Me.FilerDS.NFSExport.AddNFSExportRow(newRow)
        Else
            newRow.EndEdit()
            ' Commits the edit at once, just as Delete does, so the table keeps no pending changes
            ' from this panel.
            newRow.AcceptChanges()
        End If

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Must run before the panel is used: it creates the views over the project's tables and binds
    ''' the combos and the grid to them.
    ''' </summary>
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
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

        ' Both views start filtered to FilerID -1 until the controller handler sets a real filter.
        ' The qtree filter is later switched to VolumeID.
        VolDV.RowFilter = "FilerID = -1"
        QtDV.RowFilter = "FilerID = -1"


        Me.ComboBox_Controller.SelectedIndex = -1

        ' The grid shows the whole NFSExport table, with ID and part columns hidden so that
        ' hostname, full path and export string remain.
        Me.DataGridView1.DataSource = Me.FilerDS.NFSExport
        Me.DataGridView1.Columns("VolumeID").Visible = False
        Me.DataGridView1.Columns("QtreeID").Visible = False
        Me.DataGridView1.Columns("FilerID").Visible = False
        Me.DataGridView1.Columns("expVolume").Visible = False
        Me.DataGridView1.Columns("expQtree").Visible = False
        Me.DataGridView1.Columns("Path").Visible = False


        Me.DataGridView1.Columns("Hostname").DisplayIndex = 0
        Me.DataGridView1.Columns("expFullPath").DisplayIndex = 1
        Me.DataGridView1.Columns("ExportString").DisplayIndex = 2
        Me.DataGridView1.Columns("ExportString").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns("ExportString").HeaderText = "Export Parameters"
        Me.DataGridView1.Columns("expFullPath").HeaderText = "Controller Path"
        Me.DataGridView1.Columns("expFullPath").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridView1.Columns("ExportID").Visible = False
        Me.ComboBox_Controller.SelectedIndex = -1
        ' The combo handlers are attached only in ProjectInitDone, which runs on this event.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, so only one error icon shows at a time.
    ''' Qtree and other path are optional, and an export string of only whitespace is rejected.
    ''' </summary>
    Private Function FormValidate() As Boolean
        Me.ErrorProvider1.Clear()
        If Me.ComboBox_Controller.SelectedItem Is Nothing Then
            ErrorProvider1.SetError(ComboBox_Controller, "Please select a Controller!")
            Return False
        End If
        If Me.ComboBox_Volume.SelectedItem Is Nothing Then

            ErrorProvider1.SetError(ComboBox_Volume, "Please select a Volume!")
            Return False
        End If
        If TextBox_Export.Text.Trim.Length = 0 Then
            ErrorProvider1.SetError(TextBox_Export, "Please input export string!")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Loads the double-clicked row into the form; Populate already sets currentRecordID, and it is
    ''' set again here.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        Console.WriteLine("got dc")
        Dim myDG As DataGridView = TryCast(sender, DataGridView)

        Dim nfsExportRow As CalreRix.FilerDataSet.NFSExportRow
        If myDG.SelectedRows.Count = 0 Then Exit Sub

        Dim ID As Long = CLng(myDG.SelectedRows(0).Cells("ExportID").Value)
        nfsExportRow = Me.FilerDS.NFSExport.FindByExportID(ID)
        Me.Populate(nfsExportRow)
        Me.currentRecordID = ID
    End Sub


    ''' <summary>
    ''' After attaching the handlers, the controller handler is run once to apply the volume filter
    ''' for whatever controller is selected.
    ''' </summary>
    Public Sub ProjectInitDone()
        AddHandler Me.ComboBox_Controller.SelectedIndexChanged, AddressOf ComboBox_Controller_SelectedIndexChanged
        AddHandler Me.ComboBox_Volume.SelectedIndexChanged, AddressOf ComboBox_Volume_SelectedIndexChanged
        AddHandler Me.ComboBox_Qtree.SelectedIndexChanged, AddressOf ComboBox_Qtree_SelectedIndexChanged
        ComboBox_Controller_SelectedIndexChanged(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Detaching the handlers stops combo changes after closing from running the filter logic on
    ''' the closed project's views.
    ''' </summary>
    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        RemoveHandler Me.ComboBox_Controller.SelectedIndexChanged, AddressOf ComboBox_Controller_SelectedIndexChanged
        RemoveHandler Me.ComboBox_Qtree.SelectedIndexChanged, AddressOf ComboBox_Qtree_SelectedIndexChanged
        RemoveHandler Me.ComboBox_Volume.SelectedIndexChanged, AddressOf ComboBox_Volume_SelectedIndexChanged

    End Sub
End Class
