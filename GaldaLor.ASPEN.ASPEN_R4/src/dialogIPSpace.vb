''' <summary>
''' Asks for the name of a new IP space; the trees' Add IP Space handlers read TextBox_IPSpace once
''' the dialog closes with OK.
''' </summary>
Public Class dialogIPSpace

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If TextBox_IPSpace.Text.Trim().Length = 0 Then
            Me.ErrorProvider1.SetError(Me.TextBox_IPSpace, "Please input IP space name")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub TextBox_IPSpace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_IPSpace.TextChanged
        ErrorProvider1.Clear()
    End Sub
End Class
