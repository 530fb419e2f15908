''' <summary>
''' A window onto one web site. Subclasses name the window, the home page, the home button, and the
''' copy of the home page kept under the program folder, which is shown instead of the home page
''' when there is no network.
''' </summary>
Public Class frmWebBrowser

  Public Overridable Function getFormName() As String
    Return ""
  End Function

  Public Overridable Function getHomePageURL() As String
    Return "about:blank"
  End Function

  Public Overridable Function getLocalCachePath() As String
    Return ""
  End Function

  Public Overridable Function getHomeButtonText() As String
    Return "Home"
  End Function

  Private Sub frmWebBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Text = getFormName()
    btnHome.Text = getHomeButtonText()
    Dim localCopy As String = IO.Path.Combine(Application.StartupPath, getLocalCachePath())
    If Not My.Computer.Network.IsAvailable AndAlso getLocalCachePath() <> "" AndAlso IO.File.Exists(localCopy) Then
      wbBrowser.Navigate(localCopy)
    Else
      wbBrowser.Navigate(getHomePageURL())
    End If
  End Sub

  Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click
    wbBrowser.Navigate(getHomePageURL())
  End Sub
End Class
