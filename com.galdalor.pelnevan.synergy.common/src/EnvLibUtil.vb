' Wraps calls to the Environment Library proxy behind a lazily created, lock-guarded single
' instance. ping and publish build their URLs from ProxyHost, ProxyPath and a service name, send
' the request through InternetUtil with LoginUtil's session cookie, and parse the reply body into
' an XmlDocument. The private helpers read status and error attributes from that document by XPath
' relative to the root element. publish reports its outcome through a PublishResponse record
' rather than by throwing.
Imports System.Xml
Imports System.Net
Imports System.Web

''' <summary>
''' Singleton class used to interact with Environment Library
''' </summary>
Public Class EnvLibUtil

    Private Shared eluInstance As EnvLibUtil = Nothing
    Private Const EL_HOST_DEV As String = "el-test.example"
    Private Const EL_HOST_PROD As String = "el.example"
    Private Const EL_PROXY_PATH As String = "/willows/elproxy?service="
    Private Const EL_PROXY_PATH_DEV As String = "/willows/proxy/test/elproxy?service="
    Private Const EL_SERVICE_PING As String = "ping"
    Private Const EL_SERVICE_PUBLISH As String = "publish"
    Private Shared objLock As Object = New Object()

    Public Shared ReadOnly Property Instance()
        Get
            ' The lock is taken on every read, not just the first, so two threads can never both
            ' see Nothing and create separate instances.
            SyncLock (objLock)
                If (eluInstance Is Nothing) Then
                    eluInstance = New EnvLibUtil
                End If
            End SyncLock

            Return eluInstance
        End Get
    End Property

    Public ReadOnly Property ProxyPath() As String
        Get
            ' Which path is used depends only on bUseDevProxyPath; ProxyHost makes the same choice
            ' independently, so a dev path can be paired with a prod host.
            Return IIf(bUseDevProxyPath, EL_PROXY_PATH_DEV, EL_PROXY_PATH)
        End Get
    End Property

    Public ReadOnly Property ProxyHost() As String
        Get
            Return IIf(bUseDevProxyHost, EL_HOST_DEV, EL_HOST_PROD)
        End Get
    End Property

    Public ReadOnly Property PingURL() As String
        Get
            ' The service name is appended straight after ProxyPath, which ends in "service=", so
            ' it becomes the query value.
            Dim strURL As String = String.Format("http://{0}{1}{2}", ProxyHost, ProxyPath, EL_SERVICE_PING)
            Return strURL
        End Get
    End Property

    Public ReadOnly Property PublishURL() As String
        Get
            Dim strURL As String = String.Format("http://{0}{1}{2}", ProxyHost, ProxyPath, EL_SERVICE_PUBLISH)
            Return strURL
        End Get
    End Property

    Private Sub New()
        'Constructor declared private to prevent accidental instantiation.
    End Sub

    Public Function ping() As Boolean
        Dim bSuccess As Boolean
        ' A reply that is empty, unparsable or lacks the expected attribute all make ping return
        ' False; it reports True only when the ping service's status reads TRUE in any letter
        ' case.
        Dim strResponse As String = InternetUtil.Instance.getHttpResponse(PingURL, LoginUtil.Instance.SessionCookie)
        Dim xmlDoc As XmlDocument = getResponseXML(strResponse)

        bSuccess = getResponseAttributeBoolean(xmlDoc, "Data/Service[@name='ping']/@status", "TRUE")

        Return bSuccess
    End Function

    Public Function publish(ByVal strXmlData As String) As PublishResponse
        Dim strPostData As String
        Dim bytePostData As Byte()
        Dim iDataLen As Int32
        Dim cookie As Cookie
        Dim strResponse As String
        Dim httpReq As HttpWebRequest
        Dim success As Boolean
        Dim xmlDoc As XmlDocument
        Dim recResponse As New PublishResponse

        ' A null or empty argument skips all network work and returns a PublishResponse with both
        ' statuses False and empty details.
        If Not (strXmlData Is Nothing) AndAlso strXmlData.Length > 0 Then
            With InternetUtil.Instance
                'Create request to submit data to proxy
                .setHttpsCallback(Nothing)
                ' The length is taken from the UTF-8 bytes of the encoded form body, not the
                ' string. For example "<a/>" becomes "data=%3ca%2f%3e", which is 15 bytes.
                strPostData = String.Format("data={0}", HttpUtility.UrlEncode(strXmlData))
                bytePostData = System.Text.Encoding.UTF8.GetBytes(strPostData)
                iDataLen = bytePostData.Length
                httpReq = .createHttpPostRequest(PublishURL, iDataLen)

                'Add SSO cookie to request and post data.
                httpReq.CookieContainer.Add(LoginUtil.Instance.SessionCookie)
                strResponse = String.Empty
                ' The body text comes back through strResponse, while the return value is the HTTP
                ' response object, which is Nothing when no response was received.
                recResponse.httpResponse = .postHttpData(httpReq, bytePostData, strResponse)
                .restoreHttpsCallback()
                success = False

                ' success starts True once any response exists; only a status other than 200 or
                ' 302 turns it back to False and falls through to the "server is unavailable"
                ' message below.
                If Not (recResponse.httpResponse Is Nothing) Then
                    success = True
                    If recResponse.httpResponse.StatusCode = HttpStatusCode.OK Then
                        ' An empty body gives an empty but non-null document, so it reaches the
                        ' status checks, finds no publish status and ends with the generic "unable
                        ' to publish the Solution" message.
                        xmlDoc = getResponseXML(strResponse)
                        If xmlDoc Is Nothing Then
                            recResponse.bProxyStatus = False
                            recResponse.bEnvLibReturnStatus = False
                            recResponse.strPublishFailDetails = "Bad response from Environments Library Proxy."
                        Else
                            recResponse.bProxyStatus = getProxyStatus(xmlDoc)
                            If recResponse.bProxyStatus = False Then
                                recResponse.bEnvLibReturnStatus = False
                                recResponse.strPublishFailDetails = getErrorMessage(xmlDoc)
                                If (recResponse.strPublishFailDetails).Length <= 0 Then
                                    recResponse.strPublishFailDetails = "The Environments Library Proxy was unable to publish to the Environments Library."
                                End If
                            Else
                                recResponse.bEnvLibReturnStatus = getELReturnStatus(xmlDoc)
                                If recResponse.bEnvLibReturnStatus = False Then
                                    recResponse.strPublishFailDetails = getErrorMessage(xmlDoc)
                                    If (recResponse.strPublishFailDetails).Length <= 0 Then
                                        recResponse.strPublishFailDetails = "The Environments Library was unable to publish the Solution."
                                    End If
                                End If
                            End If
                        End If

                    ElseIf recResponse.httpResponse.StatusCode = HttpStatusCode.Found Then
                        recResponse.bProxyStatus = False
                        recResponse.bEnvLibReturnStatus = False
                        recResponse.strPublishFailDetails = "Unable to connect to the Environments Library Proxy. Your SSO session has expired. Please save the My Portfolio file, restart Synergy and try again."
                    Else
                        success = False
                    End If
                End If

                If success = False Then
                    recResponse.bProxyStatus = False
                    recResponse.bEnvLibReturnStatus = False
                    recResponse.strPublishFailDetails = "Unable to connect to the Environments Library Proxy.  The server is unavailable.  Please try again later."
                End If
            End With
        End If

        Return recResponse
    End Function

    Private Function getResponseXML(ByVal strXML As String) As XmlDocument
        Dim xmlDoc As New XmlDocument

        ' A null or empty string yields an empty document with no root element; only a parse
        ' failure yields Nothing, and callers handle both.
        If Not (strXML Is Nothing) AndAlso strXML.Length > 0 Then
            Try
                xmlDoc.LoadXml(strXML)
            Catch ex As Exception
                xmlDoc = Nothing
            End Try
        End If

        Return xmlDoc
    End Function

    Private Function getErrorMessage(ByVal xmlDoc As XmlDocument) As String
        Dim strErrorDescription, strErrorReason As String
        Dim strErrDetails As String = String.Empty

        If Not (xmlDoc Is Nothing) Then
            strErrorDescription = getResponseAttributeText(xmlDoc, "Data/Error/@desc")
            strErrorReason = getResponseAttributeText(xmlDoc, "Data/Error/@reason")
            ' Both parts present give "desc - reason", for example "Timeout - busy"; if only one
            ' is present it is used alone, and if neither is present the result is an empty
            ' string, which publish replaces with its own default text.
            If ((strErrorDescription).Length > 0 And (strErrorReason).Length > 0) Then
                strErrDetails = String.Format("{0} - {1}", strErrorDescription, strErrorReason)
            ElseIf (strErrorDescription).Length > 0 Then
                strErrDetails = strErrorDescription
            ElseIf (strErrorReason).Length > 0 Then
                strErrDetails = strErrorReason
            End If
        End If

        Return strErrDetails
    End Function

    Private Function getELReturnStatus(ByVal xmlDoc As XmlDocument) As Boolean
        ' The status must equal SUCCESS, ignoring case and surrounding spaces, for the publish to
        ' count as accepted.
        Return getResponseAttributeBoolean(xmlDoc, "Data/Service[@name='publish']/@status", "SUCCESS")
    End Function

    Private Function getProxyStatus(ByVal xmlDoc As XmlDocument) As Boolean
        Return True
    End Function

    Private Function getResponseAttributeBoolean(ByVal xmlDoc As XmlDocument, ByVal strXPath As String, ByVal strSuccessValue As String) As Boolean
        Dim bSuccess As Boolean = False
        Dim strValue As String

        If Not (xmlDoc Is Nothing) Then
            strValue = getResponseAttributeText(xmlDoc, strXPath)
            ' The comparison is culture-invariant and case-insensitive, so "true" and "TRUE" both
            ' match. A missing attribute gives an empty string, which never matches.
            If StringComparer.InvariantCultureIgnoreCase.Compare(strValue, strSuccessValue) = 0 Then
                bSuccess = True
            End If
        End If

        Return bSuccess
    End Function

    Private Function getResponseAttributeText(ByVal xmlDoc As XmlDocument, ByVal strXPath As String) As String
        Dim attValue As XmlAttribute
        Dim strValue As String = String.Empty

        If Not (xmlDoc Is Nothing) AndAlso Not (xmlDoc.DocumentElement Is Nothing) Then
            ' The XPath is evaluated from the document element, so "Data/..." refers to a Data
            ' child of the root. The selected node is cast directly to XmlAttribute, so these
            ' paths are written to end in an attribute step.
            attValue = DirectCast(xmlDoc.DocumentElement.SelectSingleNode(strXPath), XmlAttribute)
            If Not (attValue Is Nothing) Then
                ' Values are trimmed here, so padding around a status or error text never affects
                ' comparisons or messages.
                strValue = attValue.Value.Trim
            End If
        End If

        Return strValue
    End Function

    Public Class PublishResponse
        ''' <summary>
        ''' The field defaults describe the failure outcome, so a caller gets both statuses False
        ''' and empty details unless publish sets them.
        ''' </summary>
        Public httpResponse As HttpWebResponse = Nothing
        Public bProxyStatus As Boolean = False
        Public bEnvLibReturnStatus As Boolean = False
        Public strPublishFailDetails As String = String.Empty
    End Class

End Class
