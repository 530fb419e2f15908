' Run writes the project's CLI command files through CLI_Output_Engine, logs a metric, then shows
' the folder the engine returned.
Imports CalreRix
Imports CalreRix.CLI.Output

''' <summary>The CLI output: the ONTAP and switch commands that build the project's design.</summary>
Public Class CLIOutputPlugin
    Implements Plugin_Interface.OutputPluginInterface

    Public ReadOnly Property Name() As String Implements Plugin_Interface.OutputPluginInterface.Name
        Get
            Return "CLI Output"
        End Get
    End Property

    Public Sub Run(ByVal project As SDSProject) Implements Plugin_Interface.OutputPluginInterface.Run
        Dim dir As String = CLI_Output_Engine.RunCLIOutput(project)
        ' Logged only after the output returns, so an exception during the output skips both the
        ' metric and the message.
        SDSMetricsLog.logSDSMetrics(MetricCode.SDS_CLIOutput, project.CustomerName, project.ProjectName)
        MsgBox("The CLI output has completed." & vbLf & "Output is in: " & dir)
    End Sub

End Class
