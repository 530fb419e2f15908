Imports GaldaLor.Synergy.Plugin
Imports System.ComponentModel.Composition
Imports System.Data
Imports CalreRix

Partial Public Class UserControl_Options
    Inherits SDSBaseUserControl

#Region "Declaration"
    ''' <summary>
    ''' FilerDV feeds the controller drop-down and OptionsDV feeds the grid; OptionsDV is filtered
    ''' to the selected controller's FilerID and is replaced wholesale by BindGrid.
    ''' </summary>
    Dim FilerDV As DataView
    Dim OptionsDV As DataView
    Public CurrentProjectId As Integer
#End Region

    ''' <summary>
    ''' This function is called whenever the selected project changes
    ''' </summary>
    ''' <param name="proj"></param>
    ''' <remarks></remarks>
    Public Overrides Sub SetProject(ByRef proj As SDSProject)
        MyBase.SetProject(proj)
        ' Both views wrap tables of FilerDS, so the dataset has to be in place when this runs;
        ' until then OptionsDV is Nothing and the handlers below rely on the controller combo
        ' having no value.
        Me.FilerDV = New DataView(Me.FilerDS.Filer)

        Me.OptionsDV = New DataView(Me.FilerDS.Options)

        Me.ComboBox_Controller.DisplayMember = "HostName"
        Me.ComboBox_Controller.ValueMember = "FilerID"
        Me.ComboBox_Controller.DataSource = Me.FilerDV

        ' Sorting by name keeps the grid order stable when rows are added; BindGrid repeats the
        ' same sort on its new view.
        Me.OptionsDV.Sort = "Name ASC"
        Me.DataGridView1.DataSource = Me.OptionsDV

        ' The bound columns come after the designer's chkSelect column, which keeps index 0; these
        ' display indexes put Name then Value right after the check box and push the hidden ID
        ' columns to the end.
        Me.DataGridView1.Columns("OptionID").Visible = False
        Me.DataGridView1.Columns("FilerID").Visible = False
        Me.DataGridView1.Columns("OptionID").DisplayIndex = 4
        Me.DataGridView1.Columns("FilerID").DisplayIndex = 3
        Me.DataGridView1.Columns("Value").DisplayIndex = 2
        Me.DataGridView1.Columns("Name").DisplayIndex = 1
        Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AllowUserToResizeColumns = True

        ' Name stays read-only because options are matched to the partner controller by name when
        ' saving and deleting.
        Me.DataGridView1.Columns("Name").ReadOnly = True

        Dim tbl As New DataTable
        tbl.Columns.Add("OptionName")
        ' Enum member names are turned into option names by these replacements, in this order:
        ' "___" becomes "-", then "__" becomes a placeholder "$", then "_" becomes ".", then the
        ' placeholder becomes "_". For example "x___y__z_w" becomes "x-y__z_w", then "x-y$z_w",
        ' then "x-y$z.w", and finally "x-y_z.w".
        Dim optionNames As String() = [Enum].GetNames(GetType(CalreRix.SDS_Globals.DefaultOptions))
        For Each item As String In optionNames
            item = item.Replace("___", "-")
            item = item.Replace("__", "$")
            item = item.Replace("_", ".")
            item = item.Replace("$", "_")

            Dim NewRy As DataRow = tbl.NewRow
            NewRy("OptionName") = item
            tbl.Rows.Add(NewRy)
        Next

        Me.ComboBox_DefaultOption.DataSource = tbl
        Me.ComboBox_DefaultOption.DisplayMember = "OptionName"
        Me.ComboBox_DefaultOption.ValueMember = "OptionName"

        ' Delete starts disabled and is only re-enabled by the grid's SelectionChanged handler.
        Me.btnDelete.Enabled = False

    End Sub

    Private Sub ComboBox_Cluster_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Controller.SelectedIndexChanged
        ' With no controller selected there is no FilerID to filter on, so the grid keeps its
        ' current filter.
        If (Me.ComboBox_Controller.SelectedValue Is Nothing) Then Exit Sub
        Me.OptionsDV.RowFilter = "FilerID = " & Me.ComboBox_Controller.SelectedValue

    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If (Me.ComboBox_Controller.SelectedIndex = -1) Then
            Exit Sub
        End If


        Dim FilerId As Integer = CInt(ComboBox_Controller.SelectedValue)
        Dim Name As String = ""
        Dim result As FilerDataSet.OptionsRow()
        ' A typed name takes precedence over the predefined list; the drop-down value is used only
        ' when the text box is empty.
        If (txtName.Text = "") Then
            Name = CStr(Me.ComboBox_DefaultOption.SelectedValue)
        Else
            Name = txtName.Text.Trim
        End If

        If (Name = "") Then
            Exit Sub
        End If

        ' Single quotes are doubled so that a name such as O'Brien stays inside the filter's
        ' string literal; an existing option with the same name on this controller stops the add.
        result = Me.FilerDS.Options.Select(("FilerId = " & CStr(FilerId) & " AND Name = '" & Name.Replace("'", "''") & "'"))

        If (result.Length > 0) Then
            Exit Sub
        End If

        Dim newRow As FilerDataSet.OptionsRow = Me.FilerDS.Options.NewOptionsRow

        newRow.FilerID = FilerId
        newRow.Name = Name
        newRow.Value = Nothing
        Me.FilerDS.Options.AddOptionsRow(newRow)
        Me.txtName.Text = ""
        ' The grid is rebound to a new filtered view, and the loop then scrolls to the added row.
        ' Because of the duplicate check, at most one visible row has this name.
        BindGrid()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.Cells("Name").Value.ToString = Name Then
                DataGridView1.FirstDisplayedScrollingRowIndex = row.Index
            End If
        Next
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click

        ' Each row is handled in two independent steps: first a non-empty value is written back to
        ' its option row, then, if the row is ticked, it is copied to the partner controller.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If (Not row.Cells("Value").Value Is Nothing) Then
                Dim Value As String = row.Cells("Value").Value.ToString
                If (Not Value = "") Then
                    'Save

                    Dim id As Integer = CInt(row.Cells("OptionId").Value)
                    ' OptionID is the key, so Select returns exactly the row bound to this grid
                    ' row.
                    Dim PrimaryRows As FilerDataSet.OptionsRow() = Me.FilerDS.Options.Select("OptionID = " & id.ToString)
                    Dim PrimaryRow As FilerDataSet.OptionsRow = PrimaryRows(0)


                    PrimaryRow.BeginEdit()
                    PrimaryRow.Value = Value
                    PrimaryRow.EndEdit()
                    ' AcceptChanges marks only this primary row unchanged; rows added or edited
                    ' for the partner below keep their pending state.
                    PrimaryRow.AcceptChanges()

                End If
            End If

            ' EditedFormattedValue also picks up a check box that is still being edited and not
            ' yet committed; writing True back commits it to the cell.
            Dim chk As Boolean = Convert.ToBoolean(row.Cells(0).EditedFormattedValue)
            If (chk) Then
                row.Cells(0).Value = True

                If (row.Cells("FilerId").Value Is DBNull.Value) Then Exit Sub
                Dim FilerId As Integer = CInt(row.Cells("FilerId").Value)
                Dim CurrentFilerRow As FilerDataSet.FilerRow = FilerDS.Filer.FindByFilerID(FilerId)
                ' The partner is found through the cluster's storage system row: if this
                ' controller is the primary, the partner is taken, and if it is the partner, the
                ' primary is taken. If it is neither, the ID stays -1 and nothing is copied.
                Dim Clustered As Boolean = CurrentFilerRow.Clustered
                If (Clustered) Then
                    Dim ClusterId As Integer = CurrentFilerRow.ClusterID
                    Dim StorageSystemRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(ClusterId)
                    Dim CompanionFilerId As Integer = -1
                    If (StorageSystemRow.PrimaryFilerID = FilerId) Then
                        CompanionFilerId = StorageSystemRow.PartnerFilerID
                    ElseIf (StorageSystemRow.PartnerFilerID = FilerId) Then
                        CompanionFilerId = StorageSystemRow.PrimaryFilerID
                    End If

                    If (CompanionFilerId >= 0) Then 'can add
                        'Copy to companion
                        Dim Name As String = ""
                        Dim Value As String = Nothing
                        ' A DBNull cell is not Nothing, so it passes this test, and ToString turns
                        ' it into an empty string.
                        If (Not row.Cells("Value").Value Is Nothing) Then
                            Value = row.Cells("Value").Value.ToString
                        End If
                        Name = row.Cells("Name").Value.ToString

                        ' If the partner has no option with this name, a new row is added;
                        ' otherwise the first match takes this row's value, even when that value
                        ' is empty.
                        Dim result As FilerDataSet.OptionsRow() = Me.FilerDS.Options.Select(("FilerId = " & CStr(CompanionFilerId) & " AND Name = '" & Name.Replace("'", "''") & "'"))
                        If (result.Length <= 0) Then 'was empty
                            Dim newRow As FilerDataSet.OptionsRow = Me.FilerDS.Options.NewOptionsRow
                            newRow.FilerID = CompanionFilerId
                            newRow.Name = Name
                            newRow.Value = Value
                            Me.FilerDS.Options.AddOptionsRow(newRow)
                        Else
                            result(0).BeginEdit()
                            result(0).Value = Value
                            result(0).EndEdit()
                        End If

                    End If


                End If

            End If
        Next

    End Sub

    Private Sub UserControl_Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load can come before SetProject has bound the controller combo; SelectedValue is then
        ' Nothing, so this exits before OptionsDV is used.
        If (Me.ComboBox_Controller.SelectedValue Is Nothing) Then Exit Sub
        Me.OptionsDV.RowFilter = "FilerID = " & Me.ComboBox_Controller.SelectedValue


    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' SelectedRows only counts whole selected rows, so selecting individual cells does not
        ' delete anything.
        If (Me.DataGridView1.SelectedRows.Count > 0) Then
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to delete record(s)", "Delete Records", MessageBoxButtons.YesNo)
            If (result = Windows.Forms.DialogResult.Yes) Then
                For Each row As DataGridViewRow In Me.DataGridView1.SelectedRows
                    Try
                        Dim FilerID As Integer = CInt(row.Cells("FilerId").Value)
                        Dim Name As String = row.Cells("Name").Value.ToString
                        Dim optionId As Integer = CInt(row.Cells("OptionId").Value)
                        Dim CurrentOption As FilerDataSet.OptionsRow = Me.FilerDS.Options.FindByOptionID(optionId)
                        ' Delete only marks the row as deleted; the AcceptChanges at the end
                        ' removes it from the table.
                        CurrentOption.Delete()
                        Dim CurrentFilerRow As FilerDataSet.FilerRow = FilerDS.Filer.FindByFilerID(FilerID)
                        Dim Clustered As Boolean = CurrentFilerRow.Clustered
                        If (Clustered) Then
                            Dim ClusterId As Integer = CurrentFilerRow.ClusterID
                            Dim StorageSystemRow As FilerDataSet.StorageSystemRow = FilerDS.StorageSystem.FindByClusterID(ClusterId)
                            Dim CompanionFilerId As Integer = -1
                            ' The partner is resolved the same way as in the save handler, and its
                            ' option with the same name is deleted as well.
                            If (StorageSystemRow.PrimaryFilerID = FilerID) Then
                                CompanionFilerId = StorageSystemRow.PartnerFilerID
                            ElseIf (StorageSystemRow.PartnerFilerID = FilerID) Then
                                CompanionFilerId = StorageSystemRow.PrimaryFilerID
                            End If

                            If (CompanionFilerId >= 0) Then
                                'Delete from companion
                                Dim result1 As FilerDataSet.OptionsRow() = Me.FilerDS.Options.Select(("FilerId = " & CStr(CompanionFilerId) & " AND Name = '" & Name.Replace("'", "''") & "'"))
                                If (result1.Length > 0) Then
                                    Dim CopiedOption As FilerDataSet.OptionsRow = Me.FilerDS.Options.FindByOptionID(result1(0).OptionID)
                                    CopiedOption.Delete()
                                End If
                            End If
                        End If
                    Catch ex As Exception

                    End Try


                Next

                ' The grid is rebound only after every selected row has been processed, so the
                ' SelectedRows collection does not change while it is being iterated.
                BindGrid()
            End If
            Me.btnDelete.Enabled = False
        End If
        ' This runs whether or not anything was deleted, and it also commits any other pending
        ' changes in the Options table.
        Me.FilerDS.Options.AcceptChanges()
    End Sub

    Private Sub BindGrid()
        If (Me.ComboBox_Controller.SelectedIndex = -1) Then
            Exit Sub
        End If
        ' A new view replaces the old one in the OptionsDV field, so the filter handlers that set
        ' OptionsDV.RowFilter act on the view the grid currently shows.
        OptionsDV = New DataView(FilerDS.Options)
        OptionsDV.Sort = "Name ASC"
        OptionsDV.RowFilter = "FilerID = " & Me.ComboBox_Controller.SelectedValue
        Me.DataGridView1.DataSource = OptionsDV

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Column 0 is the "Apply to Partner" check box, and only rows that pass the current
            ' controller filter are changed.
            row.Cells(0).Value = CheckBox1.Checked
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' The Delete button tracks the selection, so it is enabled only while at least one whole
        ' row is selected.
        If (Me.DataGridView1.SelectedRows.Count > 0) Then
            Me.btnDelete.Enabled = True
        Else
            Me.btnDelete.Enabled = False
        End If
    End Sub
End Class
