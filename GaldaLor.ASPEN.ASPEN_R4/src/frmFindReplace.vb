Imports Syncfusion.Windows.Forms.Tools
Imports CalreRix

''' <summary>
''' Dialog that gathers search settings and hands each request to its owner through events; it does
''' no searching itself and keeps only the collection assigned through findReplaceResult, so it can
''' restore those nodes' colors later.
''' </summary>
Public Class frmFindReplace

    ''' <summary>
    ''' Find events carry the search text, look-in node type and both option flags; the replace
    ''' events below also carry the replacement text, through a second FindReplaceEventArgs
    ''' constructor.
    ''' </summary>
    Public Event findNextNode(sender As Object, e As FindReplaceEventArgs)
    Public Event findAllNode(sender As Object, e As FindReplaceEventArgs)
    Public Event replace(sender As Object, e As FindReplaceEventArgs)
    Public Event replaceAll(sender As Object, e As FindReplaceEventArgs)

    ''' <summary>
    ''' Nodes from the last search whose colors may have been changed; resetNodeBackgroud walks it
    ''' and resetProperties drops it, so it must be assigned again after each search whose
    ''' highlighting should be undone later.
    ''' </summary>
    Private tc As TreeNodeAdvCollection
    Public Property findReplaceResult() As TreeNodeAdvCollection
        Set(ByVal value As TreeNodeAdvCollection)
            tc = value
        End Set
        Get
            Return tc
        End Get
    End Property

    ''' <summary>
    ''' True from Find All until the next Find Next, which uses it to clear the highlights left by
    ''' Find All before stepping through matches one at a time.
    ''' </summary>
    Private isfindAll As Boolean

    Private Sub btnFindNext_Click(sender As Object, e As EventArgs) Handles btnFindNext.Click
        If (isfindAll) Then
            resetNodeBackgroud()
            isfindAll = False
        End If

        ' The replace buttons stay disabled until a find has run with the current settings,
        ' because resetProperties turns them off whenever those settings change.
        btnReplace.Enabled = True
        btnReplaceAll.Enabled = True
        Dim lookinType As Integer = getLookInNodeType()
        ' Clears any count left by an earlier Find All before the owner handles the new request.
        txtDoneMsg.Text = String.Empty
        RaiseEvent findNextNode(Me, New FindReplaceEventArgs(txtFindwhat.Text, lookinType, CheckBox_matchCase.Checked, CheckBox_MatchWhole.Checked))
    End Sub

    Private Sub btnFindAll_Click(sender As Object, e As EventArgs) Handles btnFindAll.Click
        btnReplace.Enabled = True
        btnReplaceAll.Enabled = True
        Dim lookinType As Integer = getLookInNodeType()
        txtDoneMsg.Text = String.Empty
        isfindAll = True
        RaiseEvent findAllNode(Me, New FindReplaceEventArgs(txtFindwhat.Text, lookinType, CheckBox_matchCase.Checked, CheckBox_MatchWhole.Checked))
    End Sub

    Private Sub btnReplace_Click(sender As Object, e As EventArgs) Handles btnReplace.Click
        Dim lookinType As Integer = getLookInNodeType()
        ' A request is raised only when the two texts differ, so replacing "vol1" with "vol1" does
        ' nothing.
        If txtFindwhat.Text <> txtReplaceWith.Text Then
            RaiseEvent replace(Me, New FindReplaceEventArgs(txtFindwhat.Text, lookinType, txtReplaceWith.Text, CheckBox_matchCase.Checked, CheckBox_MatchWhole.Checked))
        End If
    End Sub

    Private Sub btnReplaceAll_Click(sender As Object, e As EventArgs) Handles btnReplaceAll.Click
        Dim lookinType As Integer = getLookInNodeType()
        ' Same rule as Replace: identical find and replace text raises no event.
        If txtFindwhat.Text <> txtReplaceWith.Text Then
            RaiseEvent replaceAll(Me, New FindReplaceEventArgs(txtFindwhat.Text, lookinType, txtReplaceWith.Text, CheckBox_matchCase.Checked, CheckBox_MatchWhole.Checked))
        End If
    End Sub

    Private Sub Cancel(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub frmFindReplace_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        resetNodeBackgroud(True)
    End Sub

    ''' <summary>
    ''' Escape closes the dialog; the same check is repeated on each control because, with
    ''' KeyPreview left off, keystrokes go to the focused control rather than to the form.
    ''' </summary>
    Private Sub frmFindReplace_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmFindReplace_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Dim a As Char = e.KeyChar
    End Sub

    Private Sub frmFindReplace_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        resetProperties()
    End Sub

    Private Sub ComboBox_lookin_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox_lookin.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Changing the scope, the find text or either option makes the previous result stale, so each
    ''' of these handlers calls resetProperties.
    ''' </summary>
    Private Sub ComboBox_lookin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_lookin.SelectedIndexChanged
        resetProperties()
    End Sub

    Private Sub txtFindwhat_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFindwhat.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtFindwhat_TextChanged(sender As Object, e As EventArgs) Handles txtFindwhat.TextChanged
        resetProperties()
    End Sub

    ''' <summary>
    ''' Maps the combo's text, not its index, so text typed into the editable combo also matches;
    ''' "Controller and All Containers", empty text or any other string yields NodeType.NOT_SET.
    ''' </summary>
    Private Function getLookInNodeType() As Integer
        Dim editText As String = Me.ComboBox_lookin.Text
        Select Case editText
            Case "Controller"
                Return NodeType.CONTROLLER
            Case "Aggregate"
                Return NodeType.AGGREGATEGROUP
            Case "FlexVol"
                Return NodeType.FLEXVOL
            Case "LUN"
                Return NodeType.LUN
            Case "Qtree"
                Return NodeType.QTREE
            Case Else
        End Select
        Return NodeType.NOT_SET
    End Function

    ''' <summary>
    ''' A count above 1 gets the plural; 0 and 1 share the singular, so no matches in Qtree shows
    ''' "Done. 0 item found in Qtree". Being public, it can be called from outside the dialog once a
    ''' search has been counted.
    ''' </summary>
    Public Sub displayDoneMessage(count As Integer)
        If (count > 1) Then
            txtDoneMsg.Text = "Done. " & count & " items found in " & ComboBox_lookin.Text
        Else
            txtDoneMsg.Text = "Done. " & count & " item found in " & ComboBox_lookin.Text
        End If

    End Sub


    ''' <summary>
    ''' Returns the dialog to its pre-search state; highlights are restored before tc is cleared,
    ''' since once tc is Nothing the highlighted nodes can no longer be found to reset them.
    ''' </summary>
    Private Sub resetProperties()
        txtDoneMsg.Text = String.Empty
        btnReplace.Enabled = False
        btnReplaceAll.Enabled = False
        resetNodeBackgroud()
        tc = Nothing
    End Sub

    Private Sub CheckBox_matchCase_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_matchCase.CheckedChanged
        resetProperties()
    End Sub

    Private Sub CheckBox_MatchWhole_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_MatchWhole.CheckedChanged
        resetProperties()
    End Sub

    'We will store the node which meets the search condition in a collection and change the back groud property of labeltextbox regon of each node
    Private Sub resetNodeBackgroud(Optional IsFormClosing As Boolean = False)
        ' ResetBackground and ResetTextColor return each node to the tree's default colors;
        ' nothing happens while tc is Nothing, as after resetProperties.
        If (tc IsNot Nothing) Then
            For Each ntn As TreeNodeAdv In tc
                If (Not IsFormClosing) Then
                    ntn.ResetBackground()
                    ntn.ResetTextColor()
                End If
            Next
        End If
    End Sub

    Private Sub btnFindNext_KeyDown(sender As Object, e As KeyEventArgs) Handles btnFindNext.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub CheckBox_matchCase_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckBox_matchCase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub CheckBox_MatchWhole_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckBox_MatchWhole.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_KeyDown(sender As Object, e As KeyEventArgs) Handles btnCancel.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnFindAll_KeyDown(sender As Object, e As KeyEventArgs) Handles btnFindAll.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnReplace_KeyDown(sender As Object, e As KeyEventArgs) Handles btnReplace.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnReplaceAll_KeyDown(sender As Object, e As KeyEventArgs) Handles btnReplaceAll.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub txtReplaceWith_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReplaceWith.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
