namespace GaldaLor.Synergy.Metrics
{
    public enum MetricCode
    {
        None                    = 0,

        /* General Fixed Codes */
        SynergyStart            = 1,
        SynergyExit             = 2,
        PluginFormLoaded        = 3,
        PluginFormClosed        = 4,
        MetricsPostSucceeded    = 5,
        MetricsPostFailed       = 6,
        CustomPluginMetric      = 7,  // This metric is an exception. 
                                      // Code comes from sDefaultSynergyMetricsChartButtonCode, data comes from sDefaultSynergyMetricsChartButtonValue
        UnhandledException      = 8,

        SSOLoginSuccessful      = 120,
        SSOLoginFailure         = 121,

        /* Fixed metrics that can only be posted by Synergy engine */
        SolutionCreated         = 201,
        PluginDataSaved,
        SolutionPostEAL,
        SolutionImport,
        SolutionExport,

        /* Fixed metrics posted from Synergy Main.exe */
        MessageOfTheDayRead     = 301,

        /* Fixed metrics posted from Synergy ASUP Parser plugin */
        AsupParsed              = 401,
        
        /* Fixed metrics posted from Synergy Scenario Generator Plugin */
        ScenarioCreated         = 501,

        /* Fixed metrics posted from Synergy Opportunity Plugin */
        OpportunityCreated      = 601,

        /* Fixed metrics posted from Login Form (add nothing less than this value) */
        NowEnvironmentDump      = 9901,     // User will never see this. It is only logged locally.
        MismatchException       = 9902      // User will never see this. It is only logged locally.
    }

    public enum MetricSubCode
    {
        None   = 0
    }
}
