''' <summary>
''' Holds the errors and warnings panel; on load it adds one blank row to the read-only grid for
''' display.
''' </summary>
Public Class UserControl_Warnings
    Private ErrList As List(Of CalreRix.SDS_Globals.ASPEN_ErrWarn)
    Private WarnList As List(Of CalreRix.SDS_Globals.ASPEN_ErrWarn)
    Private Sub UserControl_Warnings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        DataGridView1.Rows.Add()

    End Sub

End Class
