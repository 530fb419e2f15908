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

    ' Default drives per RAID group of each RAID level, and the default snapshot reserve in percent,
    ' as the WPF host's ModCommon holds them. RAID-5 has no default there: it takes RAID-3's,
    ' the other single-parity level.
    Public PublicDefaultDrivesPerRAID_DP_RAIDGroup As Integer = 16
    Public PublicDefaultDrivesPerRAID_4_RAIDGroup As Integer = 8
    Public PublicDefaultDrivesPerRAID_0_RAIDGroup As Integer = 0
    Public PublicDefaultDrivesPerRAID_1_RAIDGroup As Integer = 0
    Public PublicDefaultDrivesPerRAID_10_RAIDGroup As Integer = 0
    Public PublicDefaultDrivesPerRAID_3_RAIDGroup As Integer = 8
    Public PublicDefaultDrivesPerRAID_5_RAIDGroup As Integer = 8
    Public PublicDefaultDrivesPerRAID_6_RAIDGroup As Integer = 16
    Public PublicDefaultPctSnapShotReserve As Integer = 20

    ''' <summary>
    ''' Rounds away from zero: 2.1 gives 3 and -2.1 gives -3; whole values stay as they are.
    ''' </summary>
    Public Function RoundUp(ByVal value As Double) As Double
        Return If(value < 0, Math.Floor(value), Math.Ceiling(value))
    End Function
End Module
