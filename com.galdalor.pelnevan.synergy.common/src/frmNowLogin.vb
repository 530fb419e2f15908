''' <summary>
''' Sign-on dialog used by LoginUtil.login: user name, password, "save credentials" and the error
''' from the previous attempt. OK is enabled only while both fields hold non-blank text; Cancel
''' returns DialogResult.Cancel. The link opens the portal's password reminder page.
''' </summary>
Public Class frmNowLogin
    Inherits Form

    ''' <summary>
    ''' Process.Start hands this URL to the system's handler, normally the default browser.
    ''' </summary>
    Private Const FORGOT_PASSWORD_URL As String = "https://support.example/eservice/public/webreg/RemindMePassword.jsp"

    Private txtUserName As New TextBox With {.Bounds = New Rectangle(100, 12, 240, 20)}
    ''' <summary>
    ''' Typed characters are masked, but Password still returns the plain text.
    ''' </summary>
    Private txtPassword As New TextBox With {.Bounds = New Rectangle(100, 40, 240, 20), .UseSystemPasswordChar = True}
    Private chkSaveCredentials As New CheckBox With {.Text = "Save user name and password", .Bounds = New Rectangle(100, 66, 240, 20)}
    ''' <summary>
    ''' Shows the strError passed to the constructor; an empty string leaves it blank.
    ''' </summary>
    Private lblError As New Label With {.ForeColor = Color.Red, .Bounds = New Rectangle(12, 92, 328, 32)}
    ''' <summary>
    ''' The DialogResult on OK and Cancel closes the dialog with that result when clicked, without a
    ''' click handler.
    ''' </summary>
    Private btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(184, 130, 75, 25)}
    Private btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(265, 130, 75, 25)}
    Private lnkForgotPassword As New LinkLabel With {.Text = "Forgot your password?", .Bounds = New Rectangle(12, 135, 160, 20)}

    Public Sub New(ByVal strUserName As String, ByVal strPassword As String, ByVal bSaveCredentials As Boolean, ByVal strError As String)
        Text = "Sign In"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(352, 167)
        Controls.Add(New Label With {.Text = "User name:", .Bounds = New Rectangle(12, 15, 85, 20)})
        Controls.Add(New Label With {.Text = "Password:", .Bounds = New Rectangle(12, 43, 85, 20)})
        Controls.AddRange(New Control() {txtUserName, txtPassword, chkSaveCredentials, lblError, btnOK, btnCancel, lnkForgotPassword})
        ' Enter presses OK only while OK is enabled; Escape presses Cancel.
        AcceptButton = btnOK
        CancelButton = btnCancel

        txtUserName.Text = strUserName
        txtPassword.Text = strPassword
        chkSaveCredentials.Checked = bSaveCredentials
        lblError.Text = strError
        ' The handlers are attached after the fields are filled, so filling them does not run
        ' validateButtons.
        AddHandler txtUserName.TextChanged, AddressOf validateButtons
        AddHandler txtPassword.TextChanged, AddressOf validateButtons
        AddHandler lnkForgotPassword.LinkClicked, Sub() Process.Start(FORGOT_PASSWORD_URL)
        ' Sets OK's starting state by hand, e.g. a saved user name with an empty password starts
        ' with OK disabled.
        validateButtons(Nothing, EventArgs.Empty)
    End Sub

    Public ReadOnly Property UserName() As String
        Get
            Return txtUserName.Text
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return txtPassword.Text
        End Get
    End Property

    Public ReadOnly Property SaveCredentials() As Boolean
        Get
            Return chkSaveCredentials.Checked
        End Get
    End Property

    Private Sub validateButtons(ByVal sender As Object, ByVal e As EventArgs)
        ' Trimming makes whitespace-only text count as blank, e.g. a password of three spaces
        ' keeps OK disabled, though UserName and Password return the text untrimmed.
        btnOK.Enabled = txtUserName.Text.Trim().Length > 0 AndAlso txtPassword.Text.Trim().Length > 0
    End Sub
End Class
