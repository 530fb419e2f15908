Imports com.galdalor.pelnevan.synergy.commonForms

Public Class frmFAQ
    Inherits frmWebBrowser

    ''' <summary>
    ''' Returned by getHomePageURL, so changing this constant changes where the FAQ window starts.
    ''' </summary>
    Private Const NEWS_URL As String = "http://synergy.example/faq/index.html"
    ''' <summary>
    ''' Relative path with a backslash separator, returned unchanged by getLocalCachePath.
    ''' </summary>
    Private Const LOCAL_PATH As String = "FAQ\index.html"
    Private Const FORM_TITLE As String = "FAQ"
    Private Const BTN_TEXT As String = "FAQ Home"

#Region "Constructors"

    ''' <summary>
    ''' Adds nothing beyond the base constructor; all FAQ-specific values come from the overrides
    ''' below.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

#End Region


#Region "Overrides"
    ''' <summary>
    ''' Each override returns a fixed constant, so the base form gets the same text on every call.
    ''' </summary>
    Public Overrides Function getFormName() As String
        Return FORM_TITLE
    End Function

    ''' <summary>
    ''' Returns the address of the FAQ home page.
    ''' </summary>
    Public Overrides Function getHomePageURL() As String
        Return NEWS_URL
    End Function
    Public Overrides Function getLocalCachePath() As String
        Return LOCAL_PATH
    End Function
    Public Overrides Function getHomeButtonText() As String
        Return BTN_TEXT
    End Function

#End Region

End Class
