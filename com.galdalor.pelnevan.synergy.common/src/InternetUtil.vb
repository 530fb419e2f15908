Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Runtime.InteropServices

''' <summary>
''' Shared HTTP helpers for the sign-on, metrics and library calls: form POST requests that keep
''' their cookies and do not follow redirects, simple GETs with the session cookie, the HTTPS
''' certificate callback, and the embedded browser's cookie store.
''' </summary>
Public Class InternetUtil
    Private Shared iuInstance As InternetUtil = Nothing
    Private Shared objLock As New Object
    ''' <summary>
    ''' The callback in force before the last setHttpsCallback, put back by restoreHttpsCallback.
    ''' </summary>
    Private rcvSavedCallback As RemoteCertificateValidationCallback = Nothing

    Public Shared ReadOnly Property Instance() As InternetUtil
        Get
            SyncLock (objLock)
                If iuInstance Is Nothing Then
                    iuInstance = New InternetUtil
                End If
            End SyncLock
            Return iuInstance
        End Get
    End Property

    Private Sub New()
    End Sub

    <DllImport("wininet.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function InternetSetCookie(ByVal lpszUrlName As String, ByVal lpszCookieName As String, ByVal lpszCookieData As String) As Boolean
    End Function

    ''' <summary>
    ''' The WebBrowser control reads cookies from the WinINet store, so the cookie is set there.
    ''' Where WinINet is not available the call fails and False is returned.
    ''' </summary>
    Public Function SetWebBrowserControlCookie(ByVal strUrl As String, ByVal strName As String, ByVal strData As String) As Boolean
        Try
            Return InternetSetCookie(strUrl, strName, strData)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Nothing means the framework's default certificate check.
    ''' </summary>
    Public Sub setHttpsCallback(ByVal rcvCallback As RemoteCertificateValidationCallback)
        rcvSavedCallback = ServicePointManager.ServerCertificateValidationCallback
        ServicePointManager.ServerCertificateValidationCallback = rcvCallback
    End Sub

    Public Sub restoreHttpsCallback()
        ServicePointManager.ServerCertificateValidationCallback = rcvSavedCallback
    End Sub

    ''' <summary>
    ''' A form POST of intLength bytes with an empty cookie container for the caller to fill.
    ''' Redirects are not followed, because the sign-on result is read from the 302 itself.
    ''' </summary>
    Public Function CreateHttpPostRequest(ByVal strUrl As String, ByVal intLength As Integer) As HttpWebRequest
        Dim rqPost As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
        rqPost.Method = "POST"
        rqPost.ContentType = "application/x-www-form-urlencoded"
        rqPost.ContentLength = intLength
        rqPost.AllowAutoRedirect = False
        rqPost.CookieContainer = New CookieContainer
        Return rqPost
    End Function

    ''' <summary>
    ''' Sends the bytes and reads the body into strResponse. Any failure, including an error
    ''' status, gives Nothing.
    ''' </summary>
    Public Function PostHttpData(ByVal rqPost As HttpWebRequest, ByVal arrData As Byte(), ByRef strResponse As String) As HttpWebResponse
        Dim rsPost As HttpWebResponse = Nothing
        Try
            Using stRequest As Stream = rqPost.GetRequestStream()
                stRequest.Write(arrData, 0, arrData.Length)
            End Using
            rsPost = CType(rqPost.GetResponse(), HttpWebResponse)
            Using srResponse As New StreamReader(rsPost.GetResponseStream())
                strResponse = srResponse.ReadToEnd()
            End Using
        Catch ex As Exception
            rsPost = Nothing
        End Try
        Return rsPost
    End Function

    ''' <summary>
    ''' GETs the URL, sending the cookie when given, and returns the body, or Nothing on any
    ''' failure.
    ''' </summary>
    Public Function GetHttpResponse(ByVal strUrl As String, ByVal ckCookie As Cookie) As String
        Dim strReturn As String = Nothing
        Try
            Dim rqGet As HttpWebRequest = CType(WebRequest.Create(strUrl), HttpWebRequest)
            If ckCookie IsNot Nothing Then
                rqGet.Headers.Add(HttpRequestHeader.Cookie, String.Format("{0}={1}", ckCookie.Name, ckCookie.Value))
            End If
            Using rsGet As WebResponse = rqGet.GetResponse(), srResponse As New StreamReader(rsGet.GetResponseStream())
                strReturn = srResponse.ReadToEnd()
            End Using
        Catch ex As Exception
            strReturn = Nothing
        End Try
        Return strReturn
    End Function
End Class
