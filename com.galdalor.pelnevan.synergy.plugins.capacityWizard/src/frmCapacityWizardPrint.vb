Imports System.Drawing.Printing

''' <summary>
''' Shows the Capacity Wizard's report text (tbNumbers) and prints it.
''' </summary>
Public Class frmCapacityWizardPrint

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Using doc As New PrintDocument, dlg As New PrintDialog With {.Document = doc}
            AddHandler doc.PrintPage, Sub(s, pe) pe.Graphics.DrawString(tbNumbers.Text, tbNumbers.Font, Brushes.Black, pe.MarginBounds)
            If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
        End Using
    End Sub

End Class
