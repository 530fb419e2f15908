''' <summary>
''' Module-level state shared by all code in the assembly.
''' </summary>
Module Globals

    'FAST HACK to get plugins
    Public Plugins() As PluginServices.AvailablePlugin

    'Status bar error and alert button state
    Public stateWarningButton As Boolean = True
    ''' <summary>
    ''' Both status-bar button flags start True and are shared, not per form.
    ''' </summary>
    Public stateErrorButton As Boolean = True


End Module
