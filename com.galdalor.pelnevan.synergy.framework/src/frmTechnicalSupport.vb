' Specializes the generic frmWebBrowser window for technical support: each of its four overrides
' returns one fixed constant, giving the window title, home address, local cache path and
' home-button caption.
Imports com.galdalor.pelnevan.synergy.commonForms

''' <summary>
''' Help → Technical Support: the online support portal (the address Options → Support opens).
''' </summary>
Public Class frmTechnicalSupport
    Inherits frmWebBrowser

    Private Const SUPPORT_URL As String = "https://support-portal.example/"
    Private Const LOCAL_PATH As String = "Support\index.html"
    Private Const FORM_TITLE As String = "Technical Support"
    Private Const BTN_TEXT As String = "Support Home"

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The overrides only return constants, so changing what this window shows means editing the
    ''' values above.
    ''' </summary>
    Public Overrides Function getFormName() As String
        Return FORM_TITLE
    End Function
    Public Overrides Function getHomePageURL() As String
        Return SUPPORT_URL
    End Function
    Public Overrides Function getLocalCachePath() As String
        Return LOCAL_PATH
    End Function
    Public Overrides Function getHomeButtonText() As String
        Return BTN_TEXT
    End Function

End Class
