Imports CalreRix

''' <summary>The Word output: the report put together from the document modules chosen in frmChooseDocModules.</summary>
Public Class WordOutputPlugin
    Implements Plugin_Interface.OutputPluginInterface

    Public ReadOnly Property Name() As String Implements Plugin_Interface.OutputPluginInterface.Name
        Get
            Return "Word Output"
        End Get
    End Property

    ''' <summary>ModularWord.sdsProject is set first: PopulateCustomProperties reads it.</summary>
    Public Sub Run(ByVal project As SDSProject) Implements Plugin_Interface.OutputPluginInterface.Run
        ModularWord.sdsProject = project
        Using chooser As New frmChooseDocModules()
            chooser.ShowDialog()
        End Using
    End Sub

End Class
