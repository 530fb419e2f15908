' Builds the Visio output options dialog entirely in code. The constructor lays out the controls
' and fills the cluster list from the dataset, keeping a parallel list of rows so that a checked
' index maps back to its row. OK and Cancel close the dialog through their DialogResult values.
Imports CalreRix

''' <summary>
''' The Advanced Visio output's choices: the cabinet view, the rear views (of the clusters checked
''' in the list) and the logical view.
''' </summary>
Public Class VisioOutputOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents CB_CabinetView As New CheckBox With {.Text = "Cabinet (front) view", .Checked = True, .AutoSize = True, .Location = New Point(12, 12)}
    Friend WithEvents CB_RearView1 As New CheckBox With {.Text = "Rear view of the clusters:", .Checked = True, .AutoSize = True, .Location = New Point(12, 38)}
    Friend WithEvents CB_LogicalStorageView As New CheckBox With {.Text = "Logical storage view", .Checked = True, .AutoSize = True, .Location = New Point(12, 170)}
    Friend WithEvents CLB_Clusters As New CheckedListBox With {.Location = New Point(30, 62), .Size = New Size(240, 100), .CheckOnClick = True}
    Private WithEvents Button_OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(114, 200)}
    Private WithEvents Button_Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(195, 200)}
    ''' <summary>
    ''' Holds the rows in the same order as CLB_Clusters' items, because drStorageSystem looks rows
    ''' up by item index; the two must stay in step.
    ''' </summary>
    Private ReadOnly clusters As New List(Of FilerDataSet.StorageSystemRow)

    Public Sub New(ByVal dsFiler As FilerDataSet)
        Text = "Visio Output Options"
        ClientSize = New Size(284, 236)
        FormBorderStyle = FormBorderStyle.FixedDialog
        AcceptButton = Button_OK
        CancelButton = Button_Cancel
        Controls.AddRange(New Control() {CB_CabinetView, CB_RearView1, CLB_Clusters, CB_LogicalStorageView, Button_OK, Button_Cancel})
        For Each ss As FilerDataSet.StorageSystemRow In dsFiler.StorageSystem
            clusters.Add(ss)
            CLB_Clusters.Items.Add(ss.ClusterName, True)
        Next
    End Sub

    ''' <summary>The clusters checked for rear views.</summary>
    Public ReadOnly Property drStorageSystem() As FilerDataSet.StorageSystemRow()
        Get
            ' CheckedIndices gives positions in the list. For example, with three clusters and the
            ' second unchecked, indices 0 and 2 map to clusters(0) and clusters(2).
            Return CLB_Clusters.CheckedIndices.Cast(Of Integer)().Select(Function(i) clusters(i)).ToArray()
        End Get
    End Property

    Private Sub CB_RearView1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CB_RearView1.CheckedChanged
        ' Disabling the list does not clear its checks, so drStorageSystem still returns the
        ' checked clusters while the rear view box is off.
        CLB_Clusters.Enabled = CB_RearView1.Checked
    End Sub

End Class
