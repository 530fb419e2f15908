Imports System.Reflection
Imports ASPEN_Utils.ASPEN_Globals

''' <summary>
''' Modal dialog that shows an exception's message and stack trace. The constructor copies both into
''' the text boxes. In information mode it hides the Email button and shortens the header text. A
''' caller of ShowDialog learns the user's choice from DialogResult: OK for the OK button, Yes for
''' Email.
''' </summary>
Public Class ExceptionDialog
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult must be set before Close so that ShowDialog returns OK to the caller.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_Email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Email.Click
        ' Yes is set first so that the Email choice reaches the caller, unlike OK.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Dim constructed_body As String
        Dim lineBreak As String
        Dim subject As String

        Dim version As System.Version
        version = Assembly.GetExecutingAssembly().GetName().Version

        lineBreak = "%0D%0A"

        If ASPEN_Settings("PartnerVersion") = True Then
            subject = "partner-support@mail.example"
        Else
            subject = "support@mail.example"
        End If

        constructed_body = "ASPEN Version: " & version.ToString & lineBreak & lineBreak & Me.TextBox_Message.Text & lineBreak & lineBreak & Me.TextBox_StackTrace.Text.ToString

        Me.Close()

    End Sub

    ''' <summary>
    ''' ex must not be Nothing, because its Message and StackTrace are read directly.
    ''' </summary>
    Public Sub New(ByVal ex As Exception, Optional ByVal information_level As Boolean = False)
        InitializeComponent()

        TextBox_Message.Text = ex.Message
        TextBox_StackTrace.Text = ex.StackTrace

        ' With Email hidden and disabled, OK is the only button left.
        If information_level Then
            Button_Email.Enabled = False
            Button_Email.Visible = False
            Label3.Text = "An error has occured."
        End If

    End Sub


End Class
