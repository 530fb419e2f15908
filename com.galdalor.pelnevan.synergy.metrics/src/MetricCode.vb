''' <summary>
''' Numeric codes that tag each entry written to the metrics log, grouped by hundreds into ranges:
''' application and plugin lifecycle, activation, licensing, single sign-on, solution handling,
''' messages, and an environment dump at 9901.
''' </summary>
Public Enum MetricCode
    None = 0
    SynergyStart = 1
    SynergyExit = 2
    PluginFormLoaded = 3
    PluginFormClosed = 4
    MetricsPostSucceeded = 5
    MetricsPostFailed = 6
    CustomPluginMetric = 7
    UnhandledException = 8

    RegistrationSent = 101
    SynergyActivated = 102
    SynergyDeactivated = 103

    LicenseRequestSent = 111
    LicenseAdded = 112
    LicenseDeleted = 113

    SSOLoginSuccessful = 120
    SSOLoginFailure = 121

    SolutionCreated = 201
    PluginDataSaved = 202
    SolutionPostEAL = 203
    SolutionImport = 204
    SolutionExport = 205

    MessageOfTheDayRead = 301
    AsupParsed = 401

    NowEnvironmentDump = 9901

End Enum
