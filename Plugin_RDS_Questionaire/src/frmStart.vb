Imports System.Windows.Forms
Imports CalreRix

Public Class frmStart
    ''' <summary>
    ''' The project passed to the constructor, which all three buttons work from.
    ''' </summary>
    Dim myproject As SDSProject
    Dim fds As FilerDataSet

    ''' <summary>
    ''' Generation runs first and metrics logging runs after it, so a logging failure never stops
    ''' the questionnaire from being built.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        GenerateQuestionaireFromTemplate(myproject)

        Try
            SDSMetricsLog.logSDSMetrics(MetricsEvent.RDS_Questionnaire, myproject.CustomerName, myproject.ProjectName)
        Catch ex As System.MissingMethodException
            MsgBox("Some of the functions in SDS have to be disabled since your GaldaLor Synergy is out of date. To fully utilize all of the SDS functions, you need upgrade your GaldaLor Synergy to 2.2.0.4 or above.")
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ReadQuestionaire.loadquestionaire(myproject)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The editor gets the same dataset that the import fills, so it shows the values from the
        ' last import.
        Using Editbox As New frmEditValues(fds)
            Editbox.ShowDialog()
        End Using
    End Sub

    Public Sub New(ByVal project As SDSProject)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myproject = project
        ' The dataset reference is read once here, so all later button clicks use this same
        ' dataset object.
        fds = myproject.FilerDS
    End Sub
End Class
