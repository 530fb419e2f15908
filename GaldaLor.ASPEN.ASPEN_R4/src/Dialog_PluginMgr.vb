''' <summary>
''' Closes the plug-in dialog with OK or Cancel as its result, which ShowDialog returns to the
''' caller, and watches value changes in the plug-in grid.
''' </summary>
Public Class Dialog_PluginMgr
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        Dim curCol As Integer = e.ColumnIndex
        Dim curRow As Integer = e.RowIndex
        ' Index 3 is ModuleEnabled, the only editable column; a checkbox change reaches this event
        ' only once the edit is committed.
        If curCol = 3 Then
            
        End If
    End Sub
End Class
