Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' A plug-in in the test assembly, found by SynergyPluginManager in the test folder. It takes the
''' id of the Home page's first tile (the Quick Platform Selector's, whose plug-in is not in this
''' folder; Plugins.Tests, which links Host.vb, has the real one) and logs its start through the owner.
''' </summary>
Public Class TestPlugin
    Inherits SynergyPlugin

    Public Const ID As String = "GaldaLor.Synergy.QuickPlatformSelector"
    Public Shared Owner As ISynergyPluginOwner

    Public Overrides Sub startPlugin(ByVal owner As ISynergyPluginOwner)
        MyBase.startPlugin(owner)
        TestPlugin.Owner = owner
        owner.logPluginMetricData(Me, 1, "started")
    End Sub

    Public Overrides Function getPluginId() As String
        Return ID
    End Function

    Public Overrides Function getPluginName() As String
        Return "Test Plugin"
    End Function

    Public Overrides Function getFormType() As Type
        Return GetType(TestPluginForm)
    End Function

    Public Overrides Function getCommandLinkCategory() As SynergyPluginCategory
        Return SynergyPluginCategory.PLANNING
    End Function
End Class

Public Class TestPluginForm
    Inherits SynergyForm

    Public Sub New(ByVal plugin As SynergyPlugin, ByVal mpSource As MyPortfolioDataRootNode)
        MyBase.New(plugin, mpSource)
        Text = "Test Plugin Form"
    End Sub
End Class
