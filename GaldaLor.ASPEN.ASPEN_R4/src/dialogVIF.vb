Public Class dialogVIF
    Public VIFName As String
    Public VIFType As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Trimming only for the test means a whitespace-only name such as "   " is rejected, while
        ' a name like " a " passes and is stored untouched below; the dialog then stays open with
        ' its DialogResult unchanged.
        If (TextBox_VIFName.Text.Trim().Length = 0) Then
            Me.ErrorProvider1.SetError(Me.TextBox_VIFName, "Please input VIF name")
            Exit Sub
        End If

        ' On a modal dialog the form closes only after this handler returns, so VIFName is set
        ' before the caller reads it.
        Me.DialogResult = DialogResult.OK
        VIFName = TextBox_VIFName.Text
        UpdateMe()
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the current radio states instead of the event sender, so the two CheckedChanged events
    ''' raised by one switch both give the same result.
    ''' </summary>
    Private Sub UpdateMe()
        If (RadioButton_LACP.Checked) Then
            VIFType = "lacp"
        ElseIf (RadioButton_Multi.Checked) Then
            VIFType = "multi"
        Else
            VIFType = "single"
        End If
    End Sub

    Private Sub RadioButton_LACP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_LACP.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_Multi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Multi.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub RadioButton_Single_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton_Single.CheckedChanged
        UpdateMe()
    End Sub

    Private Sub TextBox_VIFName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_VIFName.TextChanged
        ' Any edit removes the error marker.
        ErrorProvider1.Clear()
    End Sub
End Class
