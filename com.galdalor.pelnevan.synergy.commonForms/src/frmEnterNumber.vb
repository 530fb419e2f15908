''' <summary>
''' Asks for a whole number between the given bounds. After ShowDialog, getValue gives the number
''' entered, or Nothing (0) when the dialog was cancelled.
''' </summary>
Public Class frmEnterNumber
  Dim value As Integer

  Public Sub New(ByVal minimum As Integer, ByVal maximum As Integer)
    InitializeComponent()
    nudValue.Minimum = minimum
    nudValue.Maximum = maximum
  End Sub

  Public Function getValue() As Integer
    Return value
  End Function

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    value = CInt(nudValue.Value)
  End Sub
End Class
