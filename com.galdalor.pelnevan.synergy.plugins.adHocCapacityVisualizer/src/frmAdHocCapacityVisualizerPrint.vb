Imports System.Drawing.Printing

''' <summary>
''' Shows what the Ad Hoc Capacity Visualizer prints: its report text (tbNumbers), the result tree
''' (TreeView1) and a preview of each chart (ppv...), and prints the report.
''' </summary>
Public Class frmAdHocCapacityVisualizerPrint

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        Using doc As New PrintDocument, dlg As New PrintDialog With {.Document = doc}
            AddHandler doc.PrintPage, Sub(s, pe) pe.Graphics.DrawString(tbNumbers.Text, tbNumbers.Font, Brushes.Black, pe.MarginBounds)
            If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
        End Using
    End Sub

End Class
