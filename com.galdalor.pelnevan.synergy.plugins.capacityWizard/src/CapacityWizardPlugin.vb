Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' The Capacity Wizard plug-in: its command link and menu item open frmCapacityWizard, filed under
''' Capacity Modeling.
''' </summary>
Public Class CapacityWizardPlugin
    Inherits SynergyPlugin

    Public Overrides Function getPluginId() As String
        Return "com.galdalor.sepo.synergy.CapacityWizardPlugin"
    End Function

    Public Overrides Function getPluginName() As String
        Return "Capacity Wizard"
    End Function

    Public Overrides Function getFormType() As System.Type
        Return GetType(frmCapacityWizard)
    End Function

    Public Overrides Function getCommandLinkCategory() As SynergyPluginCategory
        Return SynergyPluginCategory.CAPACITY
    End Function
End Class
