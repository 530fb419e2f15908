Imports System.Text.RegularExpressions

''' <summary>
''' Modal message window for HTML message text, beside an optional system icon, with one OK
''' button. The text is shown as plain text (line breaks kept, other tags dropped, entities
''' decoded), because the browser control shows nothing under Mono.
''' </summary>
Public Class HtmlMessageBox
    Inherits Form

    Public Enum MessageIcon
        None = 0
        Exclamation = 1
    End Enum

    Private Sub New(ByVal strTitle As String, ByVal strHtml As String, ByVal miIcon As MessageIcon)
        Text = strTitle
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(460, 220)

        Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(370, 185, 80, 25)}
        Dim nLeft As Integer = 10
        If miIcon = MessageIcon.Exclamation Then
            Controls.Add(New PictureBox With {.Image = SystemIcons.Exclamation.ToBitmap(), .Bounds = New Rectangle(10, 10, 32, 32)})
            nLeft = 52
        End If
        Dim strText As String = Regex.Replace(strHtml, "<br\s*/?>|</p>", vbCrLf, RegexOptions.IgnoreCase)
        strText = System.Web.HttpUtility.HtmlDecode(Regex.Replace(strText, "<[^>]*>", String.Empty))
        Controls.Add(New Label With {.Text = strText, .Bounds = New Rectangle(nLeft, 10, 450 - nLeft, 165)})
        Controls.Add(btnOK)
        AcceptButton = btnOK
        CancelButton = btnOK
    End Sub

    ''' <summary>
    ''' Shows strMessage, followed by strDetails when given, and waits for OK.
    ''' </summary>
    Public Shared Function ShowMessage(ByVal owner As IWin32Window, ByVal strTitle As String, ByVal strMessage As String, ByVal strDetails As String, ByVal miIcon As MessageIcon) As DialogResult
        Dim strHtml As String = strMessage
        If Not String.IsNullOrEmpty(strDetails) Then
            strHtml &= "<br/><br/>" & strDetails
        End If
        Using frm As New HtmlMessageBox(strTitle, strHtml, miIcon)
            Return frm.ShowDialog(owner)
        End Using
    End Function
End Class
