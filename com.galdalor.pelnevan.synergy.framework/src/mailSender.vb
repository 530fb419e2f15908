Imports System.Text

Public Class MailSender

    ''' <summary>
    ''' Builds a mailto: URI from the three values in the order to, subject, body, and hands it
    ''' to the shell, which opens the default mail client with the message filled in.
    ''' </summary>
    Public Sub sendEmail(ByVal emailTo As String, ByVal subject As String, ByVal emailBody As String)

        Dim sbMailto As StringBuilder = New StringBuilder()

        ' Start to construct the horrid mailto: paramater
        sbMailto.Append("mailto:")
        sbMailto.Append(emailTo)
        sbMailto.Append("?subject=")
        sbMailto.Append(Uri.EscapeDataString(If(subject, String.Empty)))
        sbMailto.Append("&body=")
        sbMailto.Append(Uri.EscapeDataString(If(emailBody, String.Empty)))

        Dim theProcess As New Process()
        theProcess.StartInfo.FileName = sbMailto.ToString()
        ' UseShellExecute must be True so the mailto: URI goes to its registered protocol
        ' handler instead of being started as an executable.
        theProcess.StartInfo.UseShellExecute = True
        theProcess.StartInfo.RedirectStandardOutput = False
        theProcess.Start()

        ' Disposing frees only the Process object; the mail client started by the shell keeps
        ' running.
        theProcess.Dispose()


    End Sub


End Class
