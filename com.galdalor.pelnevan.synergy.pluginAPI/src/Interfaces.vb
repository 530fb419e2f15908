''' <summary>
''' What the framework needs to know of a plug-in to file its settings, metrics and portfolio data.
''' </summary>
Public Interface ISynergyPlugin
    Function getPluginId() As String
    Function getPluginName() As String
    Function getPluginVersion() As System.Version
End Interface

''' <summary>
''' Per-plug-in settings kept by the framework. A Nothing plug-in reads the public application
''' settings instead of the plug-in's own section.
''' </summary>
Public Interface ISynergyPluginManager
    Function getProfileString(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal strDefault As String) As String
    Function getProfileInteger(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal nDefault As Integer) As Integer
    Function getProfileBoolean(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal bDefault As Boolean) As Boolean
    Function writeProfileString(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal strValue As String) As Boolean
    Function writeProfileInteger(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal nValue As Integer) As Boolean
    Function writeProfileBoolean(ByVal plugin As ISynergyPlugin, ByVal strKey As String, ByVal bValue As Boolean) As Boolean
End Interface

''' <summary>
''' The host as a plug-in sees it: handed to SynergyPlugin.startPlugin.
''' </summary>
Public Interface ISynergyPluginOwner

    ''' <summary>
    ''' FIXEDFORMAT adds the data as a new entry; CLONE_REPLACE_IF_EXIST stores a copy that
    ''' replaces the entry with the same Id at the given location.
    ''' </summary>
    Enum CopyBehavior
        FIXEDFORMAT = 0
        CLONE_REPLACE_IF_EXIST = 1
    End Enum

    ''' <summary>
    ''' Login context of the host; STANDALONE when a plug-in runs without a host.
    ''' </summary>
    Enum FrameworkContext
        NONE = 0
        EXTERNAL = 1
        INTERNAL = 2
        STANDALONE = 3
    End Enum

    Sub showForm(ByVal theForm As System.Windows.Forms.Form)
    Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode)
    Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, ByVal parent As MyPortfolioLocation)
    Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, ByVal parent As MyPortfolioLocation, ByVal behavior As CopyBehavior)
    Function getProfileString(ByVal strSection As String, ByVal strKey As String, ByVal strDefault As String) As String
    Sub requestLicense()
    Sub clearStatusMessage()
    Sub setStatusMessage(ByVal strMessage As String)
    Function isDevelopmentMode() As Boolean
    Function getFrameworkContext() As FrameworkContext
    Function isUserAuthenticated() As Boolean
    Function logPluginMetricData(ByVal plugin As ISynergyPlugin, ByVal nPluginMetricSubCode As Integer, ByVal strData As String) As Boolean
    Function getFrameworkVersion() As System.Version
    Function getUserEmail() As String
    Function getUserName() As String
End Interface

''' <summary>
''' A plug-in view that can be filled again from saved portfolio data.
''' </summary>
Public Interface ICloneData
    Sub cloneFromData(ByVal data As MyPortfolioDataRootNode)
End Interface

''' <summary>
''' Supplies the details panel of My Portfolio for a selected node.
''' </summary>
Public Interface IMyPortfolioDetailsHandler
    Function getDetailsControl(ByVal mpNode As MyPortfolioNode) As Control
    Sub setDetailsData(ByVal mpNode As MyPortfolioNode)
    Function getDetailsIcon(ByVal mpNode As MyPortfolioNode) As Image
End Interface

''' <summary>
''' Access to the open portfolio for the portfolio dialogs.
''' </summary>
Public Interface IMyPortfolioProvider
    Function AddFolder(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As IWin32Window) As MyPortfolioFolder
    Function AddSolution(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As IWin32Window) As MyPortfolioSolution
    Function GetMyPortfolioRootNode() As MyPortfolioRoot
End Interface
