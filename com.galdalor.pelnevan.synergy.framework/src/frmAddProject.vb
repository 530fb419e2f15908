Imports System.Text.RegularExpressions

''' <summary>
''' Callers read the entered name back from tbProjectName after the dialog closes; a Cancel close
''' puts the starting text back first.
''' </summary>
Public Class frmAddProject
    ''' <summary>
    ''' Name captured in Load and restored on any close whose result is Cancel.
    ''' </summary>
    Private originalText As String = String.Empty

    Private Sub frmAddProject_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Checks untrimmed length, so a name of only spaces passes here; the trimmed check in
        ' EnableSaveButton is what guards Save.
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK And Me.tbProjectName.Text.Length <= 0 Then
            MessageBox.Show("Enter a Project Folder name.")
            e.Cancel = True
        ElseIf Me.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            Me.tbProjectName.Text = originalText
        End If
    End Sub

    Private Sub bbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bbSave.Click
        ' The hidden buttons carry the OK and Cancel results and serve as AcceptButton and
        ' CancelButton, so the bar, Enter and Esc all close the form the same way.
        btnDummySave.PerformClick()
    End Sub

    Private Sub bbCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bbCancel.Click
        btnDummyCancel.PerformClick()
    End Sub

    Private Sub frmAddProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Len(Trim(Me.tbProjectName.Text)) > 0 Then
            Me.Text = "Rename Project Folder"
        End If
        ' Read after the title check, so a preset name switches the form to rename mode and is
        ' what Cancel restores.
        originalText = tbProjectName.Text
        Me.tbProjectName.Focus()
        EnableSaveButton()
    End Sub

    Private Sub tbProjectName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbProjectName.KeyPress
        Select Case e.KeyChar
            ' These keys return early, skipping the position checks below; all but the underscore
            ' also skip the length check.
            Case ChrW(3) : Exit Sub
            Case ControlChars.Back : Exit Sub
            Case ChrW(22) : Exit Sub
            Case ChrW(26) : Exit Sub
            Case "_"c : If Len(tbProjectName.Text) < 256 Then Exit Sub
            Case ChrW(127) : Exit Sub
        End Select

        ' Typing stops once the text reaches 256; at 255 one more allowed key still goes in,
        ' giving 256.
        If Len(tbProjectName.Text) >= 256 Then
            e.KeyChar = ControlChars.NullChar
            Exit Sub
        End If

        If Len(tbProjectName.Text) < 1 Then            'first keystroke
            ' The first character may only be A-Z, a-z or 0-9.
            If e.KeyChar > "@"c And e.KeyChar < "["c Then Exit Sub
            If e.KeyChar > "`"c And e.KeyChar < "{"c Then Exit Sub
            If e.KeyChar > "/"c And e.KeyChar < ":"c Then Exit Sub
        Else
            ' Later characters allow # through ;, which includes digits and punctuation such as $
            ' % & ( ) . and also ? through Z and a-z.
            If e.KeyChar > """"c And e.KeyChar < "<"c Then Exit Sub
            If e.KeyChar > ">"c And e.KeyChar < "["c Then Exit Sub
            If e.KeyChar > "`"c And e.KeyChar < "{"c Then Exit Sub
            Select Case e.KeyChar
                Case " "c : Exit Sub
                Case "!"c : Exit Sub
                Case "-"c : Exit Sub
                Case "~"c : Exit Sub
            End Select
        End If

        ' Any key not accepted above is replaced by a null character.
        e.KeyChar = ControlChars.NullChar
    End Sub

    Private Sub tbProjectName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProjectName.TextChanged
        Dim s As String
        Dim c As String
        Dim i As Integer

        s = Me.tbProjectName.Text.Trim
        i = s.Length
        If i > 0 Then
            c = s.Substring(0, 1)
            ' Catches pasted text; setting Text raises this event again, so "--ab" loses one
            ' leading character per pass until "ab" remains.
            If Not IsAlphaNumeric(c) Then
                s = s.Remove(0, 1)
                Me.tbProjectName.Text = s
            End If
        End If

        EnableSaveButton()
    End Sub

    Private Sub EnableSaveButton()
        'enable the OK button if a project name has been entered
        Dim enable As Boolean
        Dim s As String = Me.tbProjectName.Text.Trim
        Dim i As Integer = s.Length

        If i > 0 Then
            enable = True
        Else
            enable = False
        End If

        bbSave.Enabled = enable
        ' Both Save paths are kept in step so Enter cannot accept an empty name.
        Me.btnDummySave.Enabled = enable

    End Sub

    Private Function IsAlphaNumeric(ByVal InString As String) As Boolean
        If InString Is Nothing Then
            Return False
        Else
            ' Anchored only at the start, so just the first character is tested and only ASCII
            ' letters or digits match; an empty string gives False.
            If Regex.IsMatch(InString, "^[a-zA-Z0-9]") Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

End Class
