Public Class ExceptionDialog
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting the result before Close lets a caller that used ShowDialog receive
        ' DialogResult.OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub New(ByVal ex As Exception)
        InitializeComponent()
        ' Message and stack trace are joined by a line feed and URL-encoded, so line breaks and
        ' symbols reach LogMetrics as plain text.
        Dim report As String = ex.Message & vbLf & ex.StackTrace
        myPluginOwner.LogMetrics(999, System.Web.HttpUtility.UrlEncode(report))
        initialExceptionDialog(ex)
    End Sub

    Public Sub New(ByVal errMsg As String, Optional ByVal information_level As Boolean = False)
        InitializeComponent()
        ' The exception is created but never thrown, so its StackTrace is Nothing and the trace
        ' box stays empty. Passing information_level True skips the metrics report.
        Dim ex As New Exception(errMsg)
        If information_level = False Then
            myPluginOwner.LogMetrics(999, System.Web.HttpUtility.UrlEncode(errMsg))
        End If
        initialExceptionDialog(ex)
    End Sub

    Private Sub initialExceptionDialog(ByVal ex As Exception)
        Me.TextBox_Summary.Text = ex.Message
        Me.TextBox_StackTrace.Text = ex.StackTrace
    End Sub
End Class
