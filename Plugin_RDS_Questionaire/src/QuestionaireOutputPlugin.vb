Imports CalreRix

''' <summary>The RDS+ discovery questionnaire: generate it, import a completed one, edit its answers.</summary>
Public Class QuestionaireOutputPlugin
    Implements Plugin_Interface.OutputPluginInterface

    Public ReadOnly Property Name() As String Implements Plugin_Interface.OutputPluginInterface.Name
        Get
            Return "RDS+ Questionnaire"
        End Get
    End Property

    Public Sub Run(ByVal project As SDSProject) Implements Plugin_Interface.OutputPluginInterface.Run
        Using form As New frmStart(project)
            form.ShowDialog()
        End Using
    End Sub

End Class
