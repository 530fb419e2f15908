''' <summary>
''' Process-wide switches and counters shared by the framework, the metrics and the sign-on code.
''' They are plain fields: whoever wrote last wins, and nothing is saved between runs.
''' </summary>
Public Module modCommon
    ''' <summary>
    ''' Set at start-up from the bootstrap's development mode.
    ''' </summary>
    Public bDeveloperFlag As Boolean = False
    ''' <summary>
    ''' Set by -devproxyhost: LoginUtil then signs on against the staging hosts.
    ''' </summary>
    Public bUseDevProxyHost As Boolean = False
    ''' <summary>
    ''' Set by -devproxypath.
    ''' </summary>
    Public bUseDevProxyPath As Boolean = False
    ''' <summary>
    ''' Set by -externalcontext: LoginUtil.detectContext skips the internal probe.
    ''' </summary>
    Public bForceExternalContext As Boolean = False
    ''' <summary>
    ''' Shows the Designers group on the command bar while True.
    ''' </summary>
    Public EasterEggUnlocked As Boolean = False
    ''' <summary>
    ''' Number of My Portfolio windows opened; the main form keeps it to one.
    ''' </summary>
    Public CounterProject As Integer = 0
End Module
