Imports CalreRix

''' <summary>
''' An output of Storage Design Studio (CLI scripts, Visio drawings, a Word report, a questionnaire):
''' Name labels its command and Run writes the output of the open project.
''' </summary>
Public Interface OutputPluginInterface
    ReadOnly Property Name() As String
    Sub Run(ByVal project As SDSProject)
End Interface
