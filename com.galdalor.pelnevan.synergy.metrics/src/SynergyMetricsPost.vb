Imports System.Net
Imports System.Security
Imports System.Text
Imports System.Web
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.bootstrap


Public Class SynergyMetricsPost

    ''' <summary>
    ''' Used when postData is called without a URL.
    ''' </summary>
    Private Const DEFAULT_URL As String = "https://metrics.example/PostMetrics/PostMetrics.ashx"

    Private strData As String = Nothing

    Private smrResponse As SynergyMetricsResponse = Nothing

    ''' <summary>
    ''' Builds the whole XML request body once, at construction. Data returns this text
    ''' unchanged, so events logged after the object is created are not part of the post.
    ''' </summary>
    Public Sub New()
        Dim strLicenseKey As String = String.Empty

        Dim strMetrics As String = SynergyMetricsLog.Instance().FileName
        ' The log file named by FileName is read and encrypted by Crypto.encryptFileForMCL at
        ' this point, before any request is made.
        Dim strEncMetrics As String = com.galdalor.pelnevan.synergy.bootstrap.Crypto.Instance().encryptFileForMCL(strMetrics)

        Dim sb As StringBuilder = New StringBuilder("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf)


        Dim lu As LoginUtil = LoginUtil.Instance
        Dim cookie As Cookie = lu.SessionCookie

        sb.AppendLine("<SynergyMetricsPost>")
        sb.AppendFormat("   <ApplicationVersion>{0}</ApplicationVersion>{1}", AssemblyUtil.Instance.getSynergyFrameworkVersion().ToString(), vbCrLf)
        sb.AppendFormat("   <UserName>{0}</UserName>{1}", SecurityElement.Escape(lu.LoginName), vbCrLf)
        sb.AppendFormat("   <DeveloperMode>{0}</DeveloperMode>{1}", modCommon.bDeveloperFlag.ToString(), vbCrLf)
        sb.AppendFormat("   <ActivationKey>{0}</ActivationKey>{1}", strLicenseKey, vbCrLf)
        ' UrlEncode escapes characters such as <, > and &, so the encrypted text cannot break
        ' the surrounding XML element.
        sb.AppendFormat("   <Metrics>{0}</Metrics>{1}", HttpUtility.UrlEncode(strEncMetrics), vbCrLf)
        sb.AppendFormat("   <LoginName>{0}</LoginName>{1}", SecurityElement.Escape(lu.LoginName), vbCrLf)
        ' The cookie block is written only when a session cookie exists; its values come from
        ' the cookie captured in cookie above.
        If LoginUtil.Instance.SessionCookie IsNot Nothing Then
            sb.AppendLine("   <LoginCookie>")
            sb.AppendFormat("      <Name>{0}</Name>{1}", SecurityElement.Escape(cookie.Name), vbCrLf)
            sb.AppendFormat("      <Value>{0}</Value>{1}", SecurityElement.Escape(cookie.Value), vbCrLf)
            sb.AppendFormat("      <Path>{0}</Path>{1}", SecurityElement.Escape(cookie.Path), vbCrLf)
            sb.AppendFormat("      <Domain>{0}</Domain>{1}", SecurityElement.Escape(cookie.Domain), vbCrLf)
            sb.AppendLine("   </LoginCookie>")
        End If
        sb.AppendLine("</SynergyMetricsPost>")
        Me.strData = sb.ToString()
    End Sub

    Public ReadOnly Property Data As String
        Get
            Return Me.strData
        End Get
    End Property

    Public ReadOnly Property Response As SynergyMetricsResponse
        Get
            Return Me.smrResponse
        End Get
    End Property

    ''' <summary>
    ''' Sends Data as UTF-8 and parses the reply into Response. Returns True whenever a response
    ''' object and a non-empty body came back, even if parsing produced Nothing. Any exception
    ''' gives False.
    ''' </summary>
    Public Function postData(Optional metricsLog As SynergyMetricsLog = Nothing, Optional strURL As String = DEFAULT_URL) As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim iu As InternetUtil = InternetUtil.Instance
            Dim arrPostData As Byte() = UTF8Encoding.UTF8.GetBytes(Me.strData)
            ' The content length is the byte count, not the character count; multi-byte UTF-8
            ' characters make the two differ.
            Dim nPostLength As Integer = arrPostData.Length
            Dim httpreq As HttpWebRequest = iu.createHttpPostRequest(strURL, nPostLength)
            If httpreq IsNot Nothing Then
                httpreq.Credentials = CredentialCache.DefaultCredentials
                httpreq.ContentType = "text/xml; charset=utf-8"
                ' Attaching the session cookie lets the server link this post to the user's
                ' current login session.
                If LoginUtil.Instance.SessionCookie IsNot Nothing Then
                    httpreq.CookieContainer.Add(LoginUtil.Instance.SessionCookie)
                End If
                Dim strResponseData As String = String.Empty
                Dim httpres As HttpWebResponse = iu.postHttpData(httpreq, arrPostData, strResponseData)
                If httpres IsNot Nothing And Not String.IsNullOrEmpty(strResponseData) Then
                    Me.smrResponse = SynergyMetricsResponse.createFromString(strResponseData)
                    bReturn = True
                End If
            End If
        Catch ex As Exception

        End Try

        ' Log bookkeeping runs only when a log is passed in. On success, the log is cleared
        ' and then a code 5 record is written, so the new log starts with that record, and the
        ' reply is saved. On failure, a code 6 record is written with "status code | status
        ' message" when a response exists.
        If metricsLog IsNot Nothing Then
            If bReturn Then
                metricsLog.clearLog()
                metricsLog.log(BootStrapIds.ID_SYNERGY_APP, MetricCode.MetricsPostSucceeded)
                If Me.smrResponse IsNot Nothing Then
                    ' saveToDefaultFile sits outside the Try above, so a file error while
                    ' saving propagates out of postData.
                    Me.smrResponse.saveToDefaultFile()
                End If
            Else
                ' This local shadows the strData field; the request body itself is left
                ' unchanged.
                Dim strData As String = String.Empty
                If Me.smrResponse IsNot Nothing Then
                    strData = String.Format("{0} | {1}", Me.smrResponse.StatusCode, Me.smrResponse.StatusMessage)
                End If
                metricsLog.log(BootStrapIds.ID_SYNERGY_APP, MetricCode.MetricsPostFailed, , strData)
            End If
        End If

        Return bReturn
    End Function
End Class
