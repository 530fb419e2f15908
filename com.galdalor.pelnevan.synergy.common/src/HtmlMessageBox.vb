Imports System.Text.RegularExpressions

''' <summary>
''' Message box for HTML message text, with an optional system icon and one OK button. The text
''' is shown as plain text (line breaks kept, other tags dropped, entities decoded), because the
''' browser control shows nothing under Mono.
''' </summary>
Public Class HtmlMessageBox

    Public Enum MessageIcon
        None = 0
        Exclamation = 1
    End Enum

    ''' <summary>
    ''' Shows strMessage, followed by strDetails when given, and waits for OK.
    ''' </summary>
    Public Shared Function ShowMessage(ByVal owner As IWin32Window, ByVal strTitle As String, ByVal strMessage As String, ByVal strDetails As String, ByVal miIcon As MessageIcon) As DialogResult
        Dim strHtml As String = strMessage
        If Not String.IsNullOrEmpty(strDetails) Then
            strHtml &= "<br/><br/>" & strDetails
        End If
        Dim strText As String = Regex.Replace(strHtml, "<br\s*/?>|</p>", vbCrLf, RegexOptions.IgnoreCase)
        strText = System.Web.HttpUtility.HtmlDecode(Regex.Replace(strText, "<[^>]*>", String.Empty))
        Return MessageBox.Show(owner, strText, strTitle, MessageBoxButtons.OK, If(miIcon = MessageIcon.Exclamation, MessageBoxIcon.Exclamation, MessageBoxIcon.None))
    End Function
End Class
