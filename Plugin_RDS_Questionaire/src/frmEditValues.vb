' Lets the user edit the imported questionnaire answers in a grid bound directly to the data set's
' RDS_Questionaire table; OK closes the dialog with DialogResult.OK.
Imports CalreRix

''' <summary>Edits the answers imported from a completed questionnaire (table RDS_Questionaire).</summary>
Public Class frmEditValues
    Inherits Form

    ''' <summary>
    ''' With the blank new-row line turned off, no answers can be added from the grid.
    ''' </summary>
    Friend DataGridView_Values As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}

    Public Sub New(ByVal fds As FilerDataSet)
        Text = "Edit Questionnaire Values"
        ClientSize = New Size(480, 360)
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Controls.AddRange(New Control() {DataGridView_Values, ok})
        AcceptButton = ok
        DataGridView_Values.DataSource = fds.RDS_Questionaire
    End Sub

End Class
