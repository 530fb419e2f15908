Imports CalreRix

''' <summary>The Visio output: cabinet, rear and logical drawings of the project.</summary>
Public Class VisioOutputPlugin
    Implements Plugin_Interface.OutputPluginInterface

    Public ReadOnly Property Name() As String Implements Plugin_Interface.OutputPluginInterface.Name
        Get
            Return "Visio Output"
        End Get
    End Property

    Public Sub Run(ByVal project As SDSProject) Implements Plugin_Interface.OutputPluginInterface.Run
        VisioEngine.RunVisioOutput(project)
    End Sub

End Class
