Option Strict On

Imports CalreRix


''' <summary>
''' Shows the Fibre Channel and SAS ports of one storage cluster's controllers in a grid bound to a
''' filtered view of the FilerPort table, with only the address column editable. SetProject binds
''' the cluster combo and the grid and sets up the columns. The combo's selection handler is
''' attached only when the project raises InitializationComplete, and is then run once so the filter
''' matches the current cluster. Closing the project detaches the handler again. Address edits are
''' copied back to the FilerPort row that has the same PortID.
''' </summary>
Public Class UserControl_FilerPorts 'Modeled AFTER UserControl_CacheCardView
    Inherits SDSBaseUserControl
    ''' <summary>
    ''' The grid and the filter share one view over FilerPort, so choosing a cluster only changes
    ''' its RowFilter and never copies rows.
    ''' </summary>
    Private DVfilerports As DataView
    Public Overrides Sub SetProject(ByRef proj As CalreRix.SDSProject)
        MyBase.SetProject(proj)
        DVfilerports = New DataView(FilerDS.FilerPort)
        With Me.ComboBox_Controllers 'This sets the datasource, display and value members and ensures the selected index doesn't change
            .DataSource = FilerDS.StorageSystem
            .DisplayMember = "ClusterName"
            .ValueMember = "ClusterID"
            ' No cluster is selected after binding, and no filter is applied until ProjectInitDone
            ' runs.
            .SelectedIndex = -1
        End With

        Me.DataGridView1.DataSource = DVfilerports
        Me.DataGridView1.Columns("PortID").Visible = False
        Me.DataGridView1.Columns("FilerID").Visible = False
        Me.DataGridView1.Columns("Used").Visible = False
        Me.DataGridView1.Columns("Slot").Visible = False
        With Me.DataGridView1.Columns("expController")
            .HeaderText = "Controller"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .DisplayIndex = 0
            .ReadOnly = True
        End With
        With Me.DataGridView1.Columns("PortName")
            .HeaderText = "Port Name"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .DisplayIndex = 1
            .ReadOnly = True
        End With
        With Me.DataGridView1.Columns("PortType")
            .HeaderText = "Port Type"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .DisplayIndex = 2
            .ReadOnly = True
        End With
        With Me.DataGridView1.Columns("WWPN")
            .HeaderText = "Address"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .DisplayIndex = 3
            .ReadOnly = False
        End With
        With Me.DataGridView1.Columns("PortMode")
            .HeaderText = "Mode"
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .DisplayIndex = 4
            .ReadOnly = True
        End With
        ' The combo is hooked only after the project's data is loaded.
        AddHandler project.InitializationComplete, AddressOf ProjectInitDone

    End Sub
    Private Sub ComboBox_Controllers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim PrimaryFiler As Long
        Dim PartnerFiler As Long

        ' With no selection, SelectedValue is Nothing, and CLng/CInt turn that into 0.
        Dim myFilerID As Long = CLng(ComboBox_Controllers.SelectedValue)
        Dim myRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(CInt(ComboBox_Controllers.SelectedValue))
        If myRow Is Nothing Then Exit Sub 'This shouldn't happen
        PrimaryFiler = myRow.PrimaryFilerID
        If myRow.IsPartnerFilerIDNull = False Then
            PartnerFiler = myRow.PartnerFilerID
            ' For example, primary 3 and partner 4 give "(FilerID = 3 OR FilerID = 4) AND PortType
            ' <> 'Ethernet'".
            DVfilerports.RowFilter = "(FilerID = " & PrimaryFiler & " OR FilerID = " & PartnerFiler & ") AND PortType <> 'Ethernet'"
        Else
            DVfilerports.RowFilter = "(FilerID = " & PrimaryFiler & ") and porttype <> 'Ethernet'"
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        ' Header cells report RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub

        ' ColumnIndex is the column's place in the Columns collection, which follows the table's
        ' column order, not the DisplayIndex set in SetProject.
        If e.ColumnIndex = 4 AndAlso Not IsDBNull(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            Dim address As String = CStr(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Dim PortID As Long = CLng(DataGridView1.Rows(e.RowIndex).Cells("PortID").Value)
            FilerDS.FilerPort.FindByPortID(CInt(PortID)).WWPN = address
        End If

    End Sub

    Private Sub ProjectInitDone(ByVal sender As Object, ByVal e As EventArgs)
        AddHandler ComboBox_Controllers.SelectedIndexChanged, AddressOf ComboBox_Controllers_SelectedIndexChanged
        ' Applies the filter once for whatever cluster the combo shows at this point.
        ComboBox_Controllers_SelectedIndexChanged(Me, Nothing)
    End Sub

    Protected Overrides Sub ProjectClosedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.ProjectClosedHandler(sender, e)
        ' ProjectInitDone attaches this handler again when the next project finishes loading.
        RemoveHandler ComboBox_Controllers.SelectedIndexChanged, AddressOf ComboBox_Controllers_SelectedIndexChanged
    End Sub

End Class
