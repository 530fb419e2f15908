Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports com.galdalor.pelnevan.synergy.pluginAPI.ui
''' <summary>
''' Form built on SynergyForm from the plugin API.
''' </summary>
Public Class frmStorageDesignStudio
#Region "Synergy Hooks"
    Inherits SynergyForm
#End Region 'Synergy Hooks
    Public Sub New(ByVal plugin As SynergyPlugin, Optional ByVal nodeSource As TreeNode = Nothing)
        InitializeComponent()
        ' Keeps the owning plugin in myPlugin, which this class does not declare itself.
        myPlugin = plugin
    End Sub
End Class
