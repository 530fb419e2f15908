' Provides the news window's title, home page address, local cache path and home button text to
' frmWebBrowser by overriding four getters, each returning one of the constants below.
Imports com.galdalor.pelnevan.synergy.commonForms

''' <summary>
''' News window opened at start-up (Startup → bShowNews) and from Help → News.
''' </summary>
Public Class frmNews
    Inherits frmWebBrowser

    Private Const NEWS_URL As String = "http://synergy.example/news/index.html"
    ''' <summary>
    ''' Relative path with a backslash separator, returned unchanged by getLocalCachePath.
    ''' </summary>
    Private Const LOCAL_PATH As String = "News\index.html"
    Private Const FORM_TITLE As String = "News"
    Private Const BTN_TEXT As String = "News Home"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function getFormName() As String
        Return FORM_TITLE
    End Function
    Public Overrides Function getHomePageURL() As String
        Return NEWS_URL
    End Function
    Public Overrides Function getLocalCachePath() As String
        Return LOCAL_PATH
    End Function
    Public Overrides Function getHomeButtonText() As String
        Return BTN_TEXT
    End Function

End Class
