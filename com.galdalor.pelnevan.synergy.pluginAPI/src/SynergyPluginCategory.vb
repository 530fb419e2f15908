''' <summary>
''' Where a plug-in's command link (frmCommandBar) and menu item (frmMainSynergy) are placed. The
''' command bar and the main menu name the same groups differently, so names that land in the same
''' group share one value: the "Capacity Modeling" panel and menu (MODELING_SOLUTION,
''' MODELING_CAPACITY, CAPACITY), "Performance Modeling" (MODELING_PERF_CAP, MODELING_PERFORMANCE)
''' and "Reference" (REFERENCE, METRICS). ODE (engagement/statement-of-work tools) is filed under
''' Planning. MODELING puts a menu item straight into the Modeling menu; the command bar has no
''' panel for it.
''' </summary>
Public Enum SynergyPluginCategory
    PORTFOLIO = 0
    PLANNING = 1
    ODE = PLANNING
    MODELING = 2
    MODELING_SOLUTION = 3
    MODELING_CAPACITY = MODELING_SOLUTION
    CAPACITY = MODELING_SOLUTION
    MODELING_PERF_CAP = 4
    MODELING_PERFORMANCE = MODELING_PERF_CAP
    MODELING_ENVIRONMENTAL = 5
    DESIGNERS = 6
    REPORTS = 7
    REFERENCE = 8
    METRICS = REFERENCE
    TOOLS = 9
End Enum

''' <summary>
''' Certification shown in the plug-in details grid of the framework.
''' </summary>
Public Enum PluginCertificationLevel
    None = 0
    Bronze = 1
    Silver = 2
    Gold = 3
End Enum
