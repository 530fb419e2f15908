Imports System.Windows.Forms
Imports System.Drawing
Imports com.galdalor.pelnevan.synergy.pluginAPI
''' <summary>
''' Each override returns a fixed resource, type, category or string, so the host gets the same
''' answer on every call and no state changes.
''' </summary>
Public Class CUAPlugin
    Inherits SynergyPlugin

    ''' <summary>
    ''' Class-level Dim fields are Private, so getPluginId and getPluginName are the only way to
    ''' read these values.
    ''' </summary>
    Dim strPluginId As String = "com.galdalor.UKSE.CUAPlugin"
    Dim strPluginName As String = "Capacity Upgrade Advisor"

    Public Overrides Function GetJumboBitmap() As System.Drawing.Bitmap
        Return My.Resources.Capacity_Upgrade_Advisor_128x128
    End Function

    Public Overrides Function GetLargeBitmap() As System.Drawing.Bitmap
        Return My.Resources.Capacity_Upgrade_Advisor_64x64
    End Function

    Public Overrides Function GetMediumBitmap() As System.Drawing.Bitmap
        Return My.Resources.Capacity_Upgrade_Advisor_48x48
    End Function

    Public Overrides Function GetSmallBitmap() As System.Drawing.Bitmap
        Return My.Resources.Capacity_Upgrade_Advisor_32x32
    End Function

    Public Overrides Function GetTinyBitmap() As System.Drawing.Bitmap
        Return My.Resources.Capacity_Upgrade_Advisor_16x16
    End Function


    ''' <summary>
    ''' The command link reuses the 32x32 icon, so changing GetSmallBitmap changes both images.
    ''' </summary>
    Public Overrides Function getCommandLinkBitmap() As Bitmap
        Return GetSmallBitmap()
    End Function

    ''' <summary>
    ''' Menu items reuse the 16x16 icon through GetTinyBitmap, so one resource serves both places.
    ''' </summary>
    Public Overrides Function getMenuItemBitmap() As Bitmap
        Return GetTinyBitmap()
    End Function

    Public Overrides Function getCommandLinkCategory() As com.galdalor.pelnevan.synergy.pluginAPI.SynergyPluginCategory
        Return SynergyPluginCategory.CAPACITY
    End Function

    ''' <summary>
    ''' Returns a Type rather than a form instance, so the caller decides when to create a frmCUA
    ''' window and how many.
    ''' </summary>
    Public Overrides Function getFormType() As System.Type
        Return GetType(frmCUA)
    End Function

    Public Overrides Function getPluginId() As String
        Return strPluginId
    End Function

    Public Overrides Function getPluginName() As String
        Return strPluginName
    End Function
End Class
