Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' The Ad Hoc Capacity Visualizer plug-in (the Home page's second tile): its command link and menu
''' item open frmAdHocCapacityVisualizer, filed under Capacity Modeling.
''' </summary>
Public Class AdHocCapacityVisualizerPlugin
    Inherits SynergyPlugin

    Public Overrides Function getPluginId() As String
        Return "com.galdalor.sepo.synergy.AdHocCapacityVisualizerPlugin"
    End Function

    Public Overrides Function getPluginName() As String
        Return "Ad Hoc Capacity Visualizer"
    End Function

    Public Overrides Function getFormType() As System.Type
        Return GetType(frmAdHocCapacityVisualizer)
    End Function

    Public Overrides Function getCommandLinkCategory() As SynergyPluginCategory
        Return SynergyPluginCategory.CAPACITY
    End Function
End Class
