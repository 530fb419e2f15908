Imports System.Net
Imports System.Web
Imports System.Text
Imports System.Text.RegularExpressions

Imports com.galdalor.pelnevan.synergy.bootstrap

''' <summary>
''' Keeps one shared sign-on state for the application: the session cookie, the detected network
''' context, the user's category, name fields and a map of entitlements to expiry times.
''' detectContext probes the internal endpoint and then the external one. login() takes saved or
''' typed credentials and loops over login(user, password), which posts the single sign-on form and
''' judges the result by the cookies on the 302 response. getEnvDump and getEnvDumpAndUserType read
''' the portal's header dump with a session cookie and derive the user category from it.
''' setUserTypeAndEntitlements fills the entitlement map, which getEntitlementState evaluates
''' against the clock, the base entitlement and the poison flag.
''' </summary>
Public Class LoginUtil

#Region "Types"
    ''' <summary>
    ''' UNKNOWN means no probe has succeeded yet, or the probe was skipped.
    ''' </summary>
    Public Enum LoginContext
        UNKNOWN = 0
        INTERNAL = 1
        EXTERNAL = 2
    End Enum

    ''' <summary>
    ''' The values are powers of two, but getUserType and DetermineLoginUserType only ever produce
    ''' one of them at a time.
    ''' </summary>
    Public Enum UserType
        UNKNOWN = 0
        EMPLOYEE = 1
        CONTRACTOR = 2
        PARTNER = 4
        OEM = 8
        CUSTOMER = 16
        ' The names plug-ins written for the portal's user roles use.
        INTERNAL_USER = EMPLOYEE
        CHANNEL_PARTNER_USER = PARTNER
    End Enum

    ''' <summary>
    ''' Failures are negative. login(user, password) itself produces only SUCCESS, INVALID_PASSWORD
    ''' or CANT_CONNECT, and login() adds CANCELED.
    ''' </summary>
    Public Enum LoginResult
        UNKNOWN = 0
        SUCCESS = 1
        CANCELED = -1
        UNKNOWN_USER = -11
        INVALID_PASSWORD = -12
        CANT_CONNECT = -21
    End Enum

    ''' <summary>
    ''' Only VALID counts as usable in isEntitlemntValid. The other states are ordered checks made
    ''' by getEntitlementState.
    ''' </summary>
    Public Enum EntitlementState
        VALID = 1
        MISSING = 0
        EXPIRED = -1
        NOBASE = -2
        POISON = -3
    End Enum
#End Region

#Region "Constants"
#Region "Login Constants"
    Private Const HOST_LOGIN_DEV As String = "loginstage.portal.example"
    Private Const HOST_LOGIN_PROD As String = "login.portal.example"
    Private Const PATH_LOGIN As String = "sso_action.html"
    Private Const HOST_TARGET_DEV As String = "support-tst.corp.portal.example"
    Private Const HOST_TARGET_PROD As String = "support.portal.example"
    Private Const PATH_TARGET As String = "willows/elproxy"
    ''' <summary>
    ''' The session cookie carries this value when the server rejects the credentials.
    ''' setWebBrowserLoginCookie also writes it when there is no session.
    ''' </summary>
    Private Const COOKIE_LOGOUT_VALUE As String = "loggedoutcontinue"
    Private Const COOKIE_URL As String = "http://support.portal.example"
    Private Const COOKIE_DATA_NAME As String = "ObSSOCookie"
    Private Const COOKIE_LOGIN_FORM_NAME As String = "ObFormLoginCookie"
    Private Const COOKIE_DONE_VALUE As String = "done"
    Private Const FIELD_USERNAME As String = "user"
    Private Const FIELD_PASSWORD As String = "password"
    ''' <summary>
    ''' Appended as-is after the URL-encoded user and password fields, so it must already be in
    ''' form-encoded shape.
    ''' </summary>
    Private Const EXTRA_DATA As String = "action=login&postpreservationdata="

    Private Const ENVDUMP_URL As String = "https://support.portal.example/NOW/main/envdump.cgi"
#End Region

#Region "Context Constants"
    Private Const URL_INTERNAL_CONTEXT As String = "http://my.portal.example/"
    Private Const URL_EXTERNAL_CONTEXT As String = "http://synergy.portal.example/SynergyVersion.xml"
#End Region
#End Region

#Region "Member Variables"
    ''' <summary>
    ''' Nothing means not authenticated. Authenticated and both cookie-string properties derive from
    ''' it.
    ''' </summary>
    Private ckSessionCookie As Cookie = Nothing
    Private lcContext As LoginContext = LoginContext.UNKNOWN
    Private utUserType As UserType = UserType.UNKNOWN
    Private strLoginName As String = String.Empty
    Private strUserFirstName As String = String.Empty
    Private strUserLastName As String = String.Empty
    Private strUserEmailAddress As String = String.Empty
    Private strBadLoginName As String = String.Empty
    Private dictUserTypes As New Dictionary(Of UserType, String)
    ''' <summary>
    ''' Maps an entitlement key to its expiry. DateTime.MaxValue means no expiry, and
    ''' DateTime.MinValue marks a date that could not be built, which always reads as expired. Keys
    ''' are compared case-sensitively.
    ''' </summary>
    Private dictEntitlements As New Dictionary(Of String, DateTime)
    ''' <summary>
    ''' Set when the poison key is added. While set, every unexpired entitlement reports POISON.
    ''' </summary>
    Private bPoisonPill As Boolean = False
    Private bInvalidPassword As Boolean = False
    ''' <summary>
    ''' login() sets this to True after the credentials dialog is accepted. It is exposed read-only
    ''' through ResetLastLoginTimeDiff.
    ''' </summary>
    Private bResetLastLoginTimeDiff As Boolean = False
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Created lazily by Instance. The constructor is private, so this is the only instance.
    ''' </summary>
    Private Shared luInstance As LoginUtil = Nothing
    Private Shared objLock As New Object

    ''' <summary>
    ''' The display names double as the lookup table for getUserType, so a type string from the
    ''' server must match one of them, ignoring case, to be recognised.
    ''' </summary>
    Private Sub New()
        With dictUserTypes
            .Add(UserType.CUSTOMER, "Customer")
            .Add(UserType.EMPLOYEE, "Employee")
            .Add(UserType.OEM, "OEM")
            .Add(UserType.PARTNER, "Partner")
            .Add(UserType.CONTRACTOR, "Contractor")
            .Add(UserType.UNKNOWN, "Unknown")
        End With
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The lock is taken on every call, so two threads racing on the first access still get the
    ''' same instance.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As LoginUtil
        Get
            SyncLock (objLock)
                If luInstance Is Nothing Then
                    luInstance = New LoginUtil
                End If
            End SyncLock

            Return luInstance
        End Get
    End Property

    Public Property LoginName() As String
        Get
            Return strLoginName
        End Get
        Private Set(ByVal value As String)
            strLoginName = value
        End Set
    End Property

    Public Property UserFirstName() As String
        Get
            Return strUserFirstName
        End Get
        Private Set(ByVal value As String)
            strUserFirstName = value
        End Set
    End Property

    Public Property UserLastName() As String
        Get
            Return strUserLastName
        End Get
        Private Set(ByVal value As String)
            strUserLastName = value
        End Set
    End Property

    Public Property UserEmailAddress() As String
        Get
            Return strUserEmailAddress
        End Get
        Private Set(ByVal value As String)
            strUserEmailAddress = value
        End Set
    End Property

    ''' <summary>
    ''' With both names empty this returns a single space, not an empty string.
    ''' </summary>
    Public ReadOnly Property UserFullName() As String
        Get
            Return String.Format("{0} {1}", UserFirstName, UserLastName)
        End Get
    End Property

    Public Property BadLoginName() As String
        Get
            Return strBadLoginName
        End Get
        Private Set(ByVal value As String)
            strBadLoginName = value
        End Set
    End Property

    Public ReadOnly Property SessionCookie() As Cookie
        Get
            Return ckSessionCookie
        End Get
    End Property

    ''' <summary>
    ''' Empty when there is no session. setWebBrowserLoginCookie uses that emptiness to choose the
    ''' logged-out cookie.
    ''' </summary>
    Public ReadOnly Property SessionCookieString() As String
        Get
            Dim strReturn As String = String.Empty

            If (ckSessionCookie IsNot Nothing) Then
                strReturn = String.Format("{0}={1}", ckSessionCookie.Name, ckSessionCookie.Value)
            End If

            Return strReturn
        End Get
    End Property

    ''' <summary>
    ''' Builds a Set-Cookie style line, for example "name=value; path=/; domain=.d". Path and domain
    ''' are added only when they are non-null.
    ''' </summary>
    Public ReadOnly Property SetSessionCookieString() As String
        Get
            Dim strReturn As String = SessionCookieString

            If (ckSessionCookie IsNot Nothing) Then
                If (ckSessionCookie.Path IsNot Nothing) Then
                    strReturn &= String.Format("; path={0}", ckSessionCookie.Path)
                End If

                If (ckSessionCookie.Domain IsNot Nothing) Then
                    strReturn &= String.Format("; domain={0}", ckSessionCookie.Domain)
                End If
            End If

            Return strReturn
        End Get
    End Property

    Public ReadOnly Property Context() As LoginContext
        Get
            Return lcContext
        End Get
    End Property

    Public ReadOnly Property [Type]() As UserType
        Get
            Return utUserType
        End Get
    End Property

    ''' <summary>
    ''' Enum values missing from dictUserTypes, such as a combined value like 3, fall back to the
    ''' "Unknown" text instead of throwing KeyNotFoundException.
    ''' </summary>
    Public ReadOnly Property UserTypeString() As String
        Get
            Dim ut As UserType = UserType.UNKNOWN

            If (dictUserTypes.ContainsKey(utUserType)) Then
                ut = utUserType
            End If

            Return dictUserTypes(ut)
        End Get
    End Property

    Public ReadOnly Property Authenticated() As Boolean
        Get
            Return (ckSessionCookie IsNot Nothing)
        End Get
    End Property

    ''' <summary>
    ''' The user-type text is shown only for a live session or for a cached state with a valid base
    ''' entitlement. The context part reflects the last detectContext result.
    ''' </summary>
    Public ReadOnly Property ContextString()
        Get
            Dim strUserType As String = String.Empty
            Dim strAuthStatus As String = My.Resources.STATUS_UNAUTHENTICATED
            Dim strContextStatus As String = My.Resources.CONTEXT_UNKNOWN

            If (Authenticated) Then
                strAuthStatus = My.Resources.STATUS_AUTHENTICATED_NOW

                strUserType = String.Format(My.Resources.FMT_USER_TYPE, UserTypeString)
            Else
                ' Without a session cookie, a valid base entitlement left by an earlier
                ' setUserTypeAndEntitlements call is reported as cached authentication.
                If (isEntitlemntValid("synergy_base")) Then
                    strAuthStatus = My.Resources.STATUS_AUTHENTICATED_CACHE

                    strUserType = String.Format(My.Resources.FMT_USER_TYPE, UserTypeString)
                End If
            End If

            If (Context = LoginContext.INTERNAL) Then
                strContextStatus = My.Resources.STATUS_INTERNAL
            ElseIf (Context = LoginContext.EXTERNAL) Then
                strContextStatus = My.Resources.STATUS_EXTERNAL
            End If

            Return String.Format(My.Resources.FMT_CONTEXT, strContextStatus, strAuthStatus, strUserType)
        End Get
    End Property

    Private ReadOnly Property LoginHost() As String
        Get
            ' bUseDevProxyHost selects between the two login hosts. LoginFormCookieValue uses the
            ' same flag, so the login host and the target host stay paired.
            Dim strReturn As String = IIf(bUseDevProxyHost, HOST_LOGIN_DEV, HOST_LOGIN_PROD)

            Return strReturn
        End Get
    End Property

    Private ReadOnly Property LoginURL() As String
        Get
            Return String.Format("https://{0}/{1}", LoginHost, PATH_LOGIN)
        End Get
    End Property

    Private ReadOnly Property LoginFormCookieValue() As String
        Get
            Dim strTargetHost As String = IIf(bUseDevProxyHost, HOST_TARGET_DEV, HOST_TARGET_PROD)
            Dim strCookieValue As String = String.Format("wh={0} wu=/{1} wo=1 rh=https://{0} ru=/{1}", strTargetHost, PATH_TARGET)

            ' Escaping turns the spaces into %20, '=' into %3D and '/' into %2F, so the whole
            ' string fits into a single cookie value.
            Return Uri.EscapeDataString(strCookieValue)
        End Get
    End Property
    Public ReadOnly Property InvalidPassword() As Boolean
        Get
            Return bInvalidPassword
        End Get
    End Property

    Public ReadOnly Property ResetLastLoginTimeDiff() As Boolean
        Get
            Return bResetLastLoginTimeDiff
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Pushes the current session cookie into the embedded browser's cookie store for the portal
    ''' URL. It returns whatever InternetUtil reports.
    ''' </summary>
    Public Function setWebBrowserLoginCookie() As Boolean
        Dim bReturn As Boolean
        Dim strCookie As String = SetSessionCookieString

        ' With no session, the logout value is written under the session cookie name. The browser
        ' therefore receives an explicit logged-out state rather than nothing.
        If (strCookie.Length <= 0) Then
            strCookie = String.Format("{0}={1}; path=/; domain=.portal.example", COOKIE_DATA_NAME, COOKIE_LOGOUT_VALUE)
        End If

        bReturn = InternetUtil.Instance.setWebBrowserControlCookie(COOKIE_URL, Nothing, strCookie)

        Return bReturn
    End Function

    ''' <summary>
    ''' With bSkipNetworkCheck True, detectContext returns UNKNOWN, so no login is attempted.
    ''' </summary>
    Public Sub getContextAndLogin(ByVal bSkipNetworkCheck As Boolean)
        Dim lcResult As LoginContext = detectContext(bSkipNetworkCheck)

        If (lcResult <> LoginContext.UNKNOWN) Then
            If (login() = LoginResult.SUCCESS) Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns SUCCESS, CANCELED or CANT_CONNECT. A rejected password leads to the dialog being
    ''' shown again, not to a return.
    ''' </summary>
    Public Function login() As LoginResult
        Dim sySettings As SynergySettings = SynergySettings.Instance
        ' Saved credentials are read only when saving was enabled. Otherwise both stay empty,
        ' which forces the dialog on the first pass.
        Dim bSaveCredentials As Boolean = CBool(sySettings.getValue("Authentication", "bSaveCredentials", False))
        Dim strUsername As String = String.Empty
        Dim strPassword As String = String.Empty
        Dim intFormState As Integer = 0
        Dim lrReturn As LoginResult = LoginResult.UNKNOWN

        If (bSaveCredentials = True) Then
            strUsername = CStr(sySettings.getValue("Authentication", "strUsername", String.Empty))
            strPassword = CStr(sySettings.getValue("Authentication", "strPassword", String.Empty))
        End If

        ' Stored values are encrypted. A value that fails to decrypt becomes empty and so also
        ' forces the dialog.
        If (strUsername.Length > 0) Then
            strUsername = Crypto.Instance.decryptIniValue(strUsername)

            If (strUsername Is Nothing) Then
                strUsername = String.Empty
            End If
        End If

        If (strPassword.Length > 0) Then
            strPassword = Crypto.Instance.decryptIniValue(strPassword)

            If (strPassword Is Nothing) Then
                strPassword = String.Empty
            End If
        End If
        ' The loop always runs once, because intFormState starts at 0. It ends on SUCCESS after at
        ' least one attempt, on CANT_CONNECT, or on Cancel. An INVALID_PASSWORD result makes the
        ' loop run again with intFormState above 0.
        While ((Not (lrReturn = LoginResult.SUCCESS)) Or (intFormState <= 0))
            ' The dialog is skipped only on the first pass when both saved values are present.
            ' Every retry shows it, because intFormState is then above 0.
            If (strUsername.Length <= 0 Or strPassword.Length <= 0 Or intFormState > 0) Then
                Dim strLoginError As String = String.Empty

                If (lrReturn = LoginResult.UNKNOWN_USER) Then
                    strLoginError = My.Resources.MSG_LOGIN_INVALID_USERNAME
                ElseIf (lrReturn = LoginResult.INVALID_PASSWORD) Then
                    strLoginError = My.Resources.MSG_LOGIN_INVALID_PASSWORD
                End If

                ' The dialog is pre-filled with the last credentials and with the error text for
                ' the previous result. On the first pass lrReturn is UNKNOWN, so no error is
                ' shown.
                Using frmLogin As New frmNowLogin(strUsername, strPassword, bSaveCredentials, strLoginError)
                Dim drLogin As DialogResult = frmLogin.ShowDialog()

                ' A result other than OK or Cancel falls through and retries with the current
                ' values.
                If (drLogin = Windows.Forms.DialogResult.OK) Then
                    strUsername = frmLogin.UserName
                    strPassword = frmLogin.Password
                    bSaveCredentials = frmLogin.SaveCredentials

                    ' Unchecking save writes Nothing for both stored values, so the next start
                    ' shows the dialog again.
                    If (bSaveCredentials) Then
                        sySettings.setValue("Authentication", "strUsername", Crypto.Instance.encryptIniValue(strUsername))
                        sySettings.setValue("Authentication", "strPassword", Crypto.Instance.encryptIniValue(strPassword))
                    Else
                        sySettings.setValue("Authentication", "strUsername", Nothing)
                        sySettings.setValue("Authentication", "strPassword", Nothing)
                    End If

                    sySettings.setValue("Authentication", "bSaveCredentials", bSaveCredentials)
                    bResetLastLoginTimeDiff = True
                    sySettings.save()
                ElseIf (drLogin = Windows.Forms.DialogResult.Cancel) Then
                    Return LoginResult.CANCELED
                End If
                End Using
            End If

            ' Counting up before the attempt is what lets the loop condition end after a
            ' successful first try.
            intFormState += 1
            lrReturn = login(strUsername, strPassword)

            ' Network or protocol failures stop the loop instead of prompting again, because new
            ' credentials would not help.
            If (lrReturn = LoginResult.CANT_CONNECT) Then
                Exit While
            End If
        End While

        Return lrReturn
    End Function

    ''' <summary>
    ''' Posts the credentials to the sign-on endpoint and classifies the response by its cookies. It
    ''' updates the session cookie, LoginName, BadLoginName and the invalid-password flag to match
    ''' the result.
    ''' </summary>
    Public Function login(ByVal strUsername As String, ByVal strPassword As String) As LoginResult
        Dim lrReturn As LoginResult = LoginResult.UNKNOWN
        Dim bReturn As Boolean = False
        Dim bHttpsCallbackSet As Boolean = False

        Try
            Dim iuInternet As InternetUtil = InternetUtil.Instance

            ' Clearing the cookie first means the browser is given the logged-out cookie next, and
            ' a failed attempt never leaves an old session looking authenticated.
            Me.ckSessionCookie = Nothing

            Dim bCookieSet As Boolean = setWebBrowserLoginCookie()

            ' The HTTPS callback is replaced only for this request. restoreHttpsCallback puts it
            ' back after the response has been handled.
            iuInternet.setHttpsCallback(Nothing)
            bHttpsCallbackSet = True

            ' For user "a b" and password "x&y", the body becomes
            ' "user=a+b&password=x%26y&action=login&postpreservationdata=".
            Dim objValues() As Object = _
            {
                FIELD_USERNAME, HttpUtility.UrlEncode(strUsername), _
                FIELD_PASSWORD, HttpUtility.UrlEncode(strPassword), _
                EXTRA_DATA _
            }

            Dim strPostData As String = String.Format("{0}={1}&{2}={3}&{4}", objValues)
            Dim bytPostData() As Byte = System.Text.Encoding.UTF8.GetBytes(strPostData)
            Dim intPostDataLength As Integer = bytPostData.Length

            ' The byte count, not the character count, is passed, so non-ASCII characters encoded
            ' as several UTF-8 bytes still give the correct content length.
            Dim rqLogin As HttpWebRequest = iuInternet.createHttpPostRequest(LoginURL, intPostDataLength)

            ' The form-login cookie tells the sign-on server which target to redirect to. The
            ' response is then expected to return it set to "done".
            rqLogin.CookieContainer.Add(New Cookie(COOKIE_LOGIN_FORM_NAME, LoginFormCookieValue, "/", ".portal.example"))
            Dim strHtml As String = String.Empty

            Dim rsLogin As HttpWebResponse = iuInternet.postHttpData(rqLogin, bytPostData, strHtml)

            ' Only a 302 is read further. Any other status, or no response at all, leaves bReturn
            ' False, which becomes CANT_CONNECT.
            If ((rsLogin IsNot Nothing) AndAlso (rsLogin.StatusCode = HttpStatusCode.Found)) Then
                ' The response from a successful attempt is a 302 for some reason.

                bReturn = True

                'Determine whether the page returned was the right one or if sent back to the login page

                Dim bSawDone As Boolean = False
                Dim bSawSSO As Boolean = False
                Dim bLoggedOut As Boolean = False

                ' The session cookie is taken from whichever cookie has the session name and a
                ' value other than logout. If the same name appears twice, the later one wins.
                For Each ckCurrent As Cookie In rsLogin.Cookies
                    If (StringComparer.InvariantCultureIgnoreCase.Compare(ckCurrent.Name, COOKIE_DATA_NAME) = 0) Then
                        bSawSSO = True

                        If (StringComparer.InvariantCultureIgnoreCase.Compare(ckCurrent.Value, COOKIE_LOGOUT_VALUE) = 0) Then
                            bLoggedOut = True

                            ' The logout value decides the outcome by itself, so cookies after it
                            ' are not examined.
                            Exit For
                        Else
                            'Session cookie
                            Me.ckSessionCookie = ckCurrent
                        End If
                    ElseIf (StringComparer.InvariantCultureIgnoreCase.Compare(ckCurrent.Name, COOKIE_LOGIN_FORM_NAME) = 0) Then
                        If (StringComparer.InvariantCultureIgnoreCase.Compare(ckCurrent.Value, COOKIE_DONE_VALUE) = 0) Then
                            bSawDone = True
                        End If
                    End If
                Next ckCurrent

                Dim strLogMessage As String = String.Empty

                ' A rejected login still counts as a completed exchange: bReturn stays True, so
                ' the block below does not turn the result into CANT_CONNECT.
                If (bLoggedOut = True) Then
                    lrReturn = LoginResult.INVALID_PASSWORD

                    Me.bInvalidPassword = True
                    Me.ckSessionCookie = Nothing
                    Me.BadLoginName = strUsername
                    Me.LoginName = String.Empty

                    ' The metric message joins the rejected user name and the machine's id with a
                    ' comma.
                    strLogMessage = String.Format("{0},{1}", BadLoginName, SystemInfo.Instance.ComputerIdForSSO)

                    FrameworkUtil.Instance.Framework.logMetricData(BootStrapIds.ID_SYNERGY_APP, BootStrapIds.ID_SSOLoginFailure, 0, strLogMessage)
                Else
                    Me.bInvalidPassword = False

                    ' Success needs both the session cookie and the "done" form cookie. A 302 with
                    ' only one of them is treated as a connection failure.
                    If ((bSawSSO = True) And (bSawDone = True)) Then
                        lrReturn = LoginResult.SUCCESS
                        Me.LoginName = strUsername
                        Me.BadLoginName = String.Empty

                        strLogMessage = String.Format("{0},{1}", LoginName, SystemInfo.Instance.ComputerIdForSSO)

                        FrameworkUtil.Instance.Framework.logMetricData(BootStrapIds.ID_SYNERGY_APP, BootStrapIds.ID_SSOLoginSuccessful, 0, strLogMessage)

                        ' A second call now carries the real session cookie into the browser,
                        ' replacing the logged-out cookie written at the start.
                        bCookieSet = setWebBrowserLoginCookie()
                    Else
                        bReturn = False
                    End If
                End If
            End If


        Catch ex As Exception
            ' Any exception, including one from the HTTP helpers, is reported as CANT_CONNECT with
            ' all session fields cleared.
            bReturn = False
        Finally
            If (bHttpsCallbackSet) Then
                InternetUtil.Instance.restoreHttpsCallback()
            End If
        End Try

        If (bReturn = False) Then
            lrReturn = LoginResult.CANT_CONNECT
            Me.bInvalidPassword = False
            Me.LoginName = String.Empty
            Me.BadLoginName = String.Empty
            Me.ckSessionCookie = Nothing
        End If

        Return lrReturn
    End Function

    'Determines the context (which network we are on) based on which webproxy we can hit.
    'We use the internal portal since it will likely be a target we hit anyway in most modules and it is lightweight.
    'We try to hit the internal one first and then external.
    Public Function detectContext(Optional ByVal bSkipNetworkCheck As Boolean = False) As LoginContext
        ' Reset first, so a failed or skipped probe never keeps the context from an earlier call.
        lcContext = LoginContext.UNKNOWN

        If (bSkipNetworkCheck = False) Then
            Dim iuInternet As InternetUtil = InternetUtil.Instance
            Dim ckSession As Cookie = Nothing
            Dim strResponse As String = Nothing

            ' When bForceExternalContext is set, the internal probe is skipped and only the
            ' external one can succeed.
            If (bForceExternalContext = False) Then
                strResponse = CStr(iuInternet.getHttpResponse(URL_INTERNAL_CONTEXT, ckSession))

                If ((strResponse IsNot Nothing) AndAlso (strResponse.Length > 0)) Then
                    lcContext = LoginContext.INTERNAL
                End If
            End If

            ' Any non-empty body counts as reachable. If both probes return nothing, the context
            ' stays UNKNOWN.
            If (lcContext = LoginContext.UNKNOWN) Then
                strResponse = CStr(iuInternet.getHttpResponse(URL_EXTERNAL_CONTEXT, ckSession))

                If ((strResponse IsNot Nothing) AndAlso (strResponse.Length > 0)) Then
                    lcContext = LoginContext.EXTERNAL
                End If
            End If
        End If

        Return lcContext
    End Function

    ''' <summary>
    ''' The checks run in order: missing, then expired, then poison, then the base entitlement
    ''' itself, then whether the base is valid. An expired entitlement therefore reports EXPIRED
    ''' even while the poison flag is set.
    ''' </summary>
    Public Function getEntitlementState(ByVal strEntitlement As String) As EntitlementState
        Dim esReturn As EntitlementState = EntitlementState.MISSING

        If (dictEntitlements.ContainsKey(strEntitlement)) Then
            Dim dtExpiration As DateTime = getEntitlementExpiration(strEntitlement)

            ' A MinValue entry from an unreadable date is always earlier than now, so it reports
            ' EXPIRED.
            If (dtExpiration < DateTime.Now) Then
                esReturn = EntitlementState.EXPIRED
            Else
                If (bPoisonPill) Then
                    esReturn = EntitlementState.POISON
                ElseIf (StringComparer.InvariantCultureIgnoreCase.Compare(strEntitlement, "synergy_base") = 0) Then
                    esReturn = EntitlementState.VALID
                ElseIf (isEntitlemntValid("synergy_base") = False) Then
                    esReturn = EntitlementState.NOBASE
                Else
                    esReturn = EntitlementState.VALID
                End If
            End If
        End If

        Return esReturn
    End Function

    ''' <summary>
    ''' A missing key returns MaxValue, which looks the same as an entitlement with no expiry.
    ''' Callers that need to tell them apart must check presence first.
    ''' </summary>
    Public Function getEntitlementExpiration(ByVal strEntitlement) As DateTime
        Dim dtReturn As DateTime = DateTime.MaxValue

        If (dictEntitlements.ContainsKey(strEntitlement)) Then
            dtReturn = dictEntitlements.Item(strEntitlement)
        End If

        Return dtReturn
    End Function

    Public Function isEntitlemntValid(ByVal strEntitlement As String) As Boolean
        Dim esState As EntitlementState = getEntitlementState(strEntitlement)

        Return (esState = EntitlementState.VALID)
    End Function

    ''' <summary>
    ''' Replaces, rather than merges, the type, the poison flag and the entitlement map. It always
    ''' returns True.
    ''' </summary>
    Public Function setUserTypeAndEntitlements(ByVal strUserType As String, ByVal lstEntitlements As List(Of String)) As Boolean
        Me.utUserType = getUserType(strUserType)
        Me.bPoisonPill = False
        Me.dictEntitlements.Clear()

        ' Each category gets default grants with no expiry before the server list is applied.
        ' Customers and OEMs get none.
        If (Me.Type = UserType.EMPLOYEE) Then
            addEntitlement("synergy_base")
            addEntitlement("synergy_sdsadv")
        ElseIf (Me.Type = UserType.CONTRACTOR) Then
            addEntitlement("synergy_base")
        ElseIf (Me.Type = UserType.PARTNER) Then
            addEntitlement("synergy_base")
        End If

        ' List entries are trimmed and lowercased. Because addEntitlement keeps the earlier
        ' expiry, a dated base entitlement in the list overrides the undated default.
        For Each strCurrent As String In lstEntitlements
            addEntitlement(strCurrent.Trim.ToLower)
        Next

        Return True
    End Function

    ''' <summary>
    ''' Fields not found in the dump become empty strings. An empty or null dump leaves all fields
    ''' as they were.
    ''' </summary>
    Public Function setUserInfoFromEnvDump(strEnvDump As String) As Boolean

        If (String.IsNullOrEmpty(strEnvDump) = False) Then
            UserFirstName = getEnvDumpValue(strEnvDump, "HTTP_FIRSTNAME: ")
            UserLastName = getEnvDumpValue(strEnvDump, "HTTP_LASTNAME: ")
            UserEmailAddress = getEnvDumpValue(strEnvDump, "HTTP_MAIL: ")
            LoginName = getEnvDumpValue(strEnvDump, "HTTP_CRMLOGINALIAS: ")
            ' The alias field is preferred. The plain login field is used only when the alias is
            ' missing or empty.
            If String.IsNullOrEmpty(LoginName) Then LoginName = getEnvDumpValue(strEnvDump, "HTTP_CRMLOGIN: ")
        End If

        Return True
    End Function

    ''' <summary>
    ''' Expects an '&amp;'-separated list of "KEY: value" pairs. For "a&amp;HTTP_MAIL: m@x&amp;b"
    ''' with the key "HTTP_MAIL: ", the result is "m@x". The search is case-sensitive and uses the
    ''' first occurrence.
    ''' </summary>
    Private Function getEnvDumpValue(ByVal strEnvDump As String, ByVal strKeyName As String) As String
        Dim strReturn As String = String.Empty
        Dim intKeyLocation As Integer = strEnvDump.IndexOf(strKeyName)

        If (intKeyLocation >= 0) Then
            intKeyLocation += strKeyName.Length

            Dim intEndKeyLocation As Integer = strEnvDump.IndexOf("&", intKeyLocation)

            ' If no '&' follows the key, the value runs to the end of the string.
            If (intEndKeyLocation > intKeyLocation) Then
                strReturn = strEnvDump.Substring(intKeyLocation, intEndKeyLocation - intKeyLocation)
            Else
                strReturn = strEnvDump.Substring(intKeyLocation)
            End If
        End If

        Return strReturn
    End Function

    ''' <summary>
    ''' Accepts "name" or "name:YYYYMMDD" and stores the date as the end of that day, 23:59:59 local
    ''' time.
    ''' </summary>
    Private Sub addEntitlement(ByVal strEntitlementValue As String)
        Dim dtExpiration As DateTime = DateTime.MaxValue
        Dim strEntitlementKey As String = strEntitlementValue
        Dim intColonLocation As Object = strEntitlementValue.IndexOf(":"c)

        ' Everything before the first colon is the key. Without a colon, the entitlement has no
        ' expiry.
        If (intColonLocation >= 0) Then
            strEntitlementKey = strEntitlementValue.Substring(0, intColonLocation)

            Try
                ' Fixed offsets from the colon are used. "x:2024" has no room for the month, so
                ' Substring throws and the Catch below marks the entitlement as already expired.
                Dim strYYYY As Object = strEntitlementValue.Substring(intColonLocation + 1, 4)
                Dim strMM As Object = strEntitlementValue.Substring(intColonLocation + 5, 2)
                Dim strDD As Object = strEntitlementValue.Substring(intColonLocation + 7, 2)
                Dim intYYYY As Integer = 0
                Dim intMM As Integer = 0
                Dim intDD As Integer = 0

                ' And, not AndAlso, so all three parses run. Non-numeric parts such as
                ' "x:abcd0101" leave MaxValue, meaning no expiry.
                If (Integer.TryParse(strYYYY, intYYYY) And Integer.TryParse(strMM, intMM) And Integer.TryParse(strDD, intDD)) Then
                    dtExpiration = New DateTime(intYYYY, intMM, intDD, 23, 59, 59, DateTimeKind.Local)
                End If
            Catch ex As Exception
                ' This also covers out-of-range numbers, such as month 13, which make the DateTime
                ' constructor throw. The entitlement then reads as expired.
                dtExpiration = DateTime.MinValue
            End Try
        End If

        addEntitlement(strEntitlementKey, dtExpiration)
    End Sub

    ''' <summary>
    ''' For repeated keys the earliest expiry is kept. A key added first with MaxValue and again
    ''' with a date keeps the date.
    ''' </summary>
    Private Function addEntitlement(ByVal strEntitlement As String, ByVal dtExpiration As DateTime) As Boolean
        ' The poison key is matched ignoring case and is also stored as an ordinary entitlement.
        If (StringComparer.InvariantCultureIgnoreCase.Compare(strEntitlement, "synergy_none") = 0) Then
            Me.bPoisonPill = True
        End If

        If (dictEntitlements.ContainsKey(strEntitlement)) Then
            Dim dtCurrentExpiration As DateTime = dictEntitlements.Item(strEntitlement)

            If (dtExpiration < dtCurrentExpiration) Then
                dictEntitlements.Item(strEntitlement) = dtExpiration
            End If
        Else
            dictEntitlements.Add(strEntitlement, dtExpiration)
        End If
    End Function

    ''' <summary>
    ''' A case-insensitive reverse lookup over the display names, so "partner" gives PARTNER. Any
    ''' unmatched text, including Nothing, gives UNKNOWN.
    ''' </summary>
    Public Function getUserType(ByVal strUserType As String) As UserType
        Dim utReturn As UserType = UserType.UNKNOWN

        For Each kvpCurrent As KeyValuePair(Of UserType, String) In dictUserTypes
            If (StringComparer.InvariantCultureIgnoreCase.Compare(kvpCurrent.Value, strUserType) = 0) Then
                utReturn = kvpCurrent.Key

                Exit For
            End If
        Next kvpCurrent

        Return utReturn
    End Function

    ''' <summary>
    ''' Returns True when any entitlement has a finite expiry, including entries that have already
    ''' expired or hold MinValue.
    ''' </summary>
    Public Function checkForExpiringEntitlements() As Boolean
        Dim bReturn As Boolean = False

        For Each strCurrent As String In dictEntitlements.Keys
            Dim dtExpiration As DateTime = getEntitlementExpiration(strCurrent)

            If (dtExpiration.CompareTo(DateTime.MaxValue) < 0) Then
                Dim tsTimeLeft As TimeSpan = dtExpiration.Subtract(DateTime.Now)
                Dim intDaysLeft As Integer = CInt(tsTimeLeft.TotalDays)

                bReturn = True
            End If
        Next strCurrent

        Return bReturn
    End Function

    ''' <summary>
    ''' Produces text like "a;  b (short date)". The separator has two spaces, and a date appears
    ''' only for entries with a finite expiry.
    ''' </summary>
    Public Function getEntitlements() As String
        Dim sbReturn As New StringBuilder

        For Each strCurrent As String In dictEntitlements.Keys
            Dim dtExpiration As DateTime = dictEntitlements.Item(strCurrent)

            If (sbReturn.Length > 0) Then
                sbReturn.Append(";  ")
            End If

            sbReturn.Append(strCurrent)

            If (dtExpiration.CompareTo(DateTime.MaxValue) < 0) Then
                sbReturn.AppendFormat(" ({0})", dtExpiration.ToShortDateString())
            End If
        Next strCurrent

        Return sbReturn.ToString()
    End Function

    ''' <summary>
    ''' Adopts the given cookie as the session cookie before fetching, so Authenticated reflects it
    ''' afterwards. The returned value is URL-encoded "UserType: X" followed by the collected
    ''' "&amp;HTTP_..." lines.
    ''' </summary>
    Public Function getEnvDumpAndUserType(ByVal bSkipNetworkCheck As Boolean, ByVal ckLoginCookie As Cookie, ByVal dictKVP As Dictionary(Of String, String)) As String
        ckSessionCookie = ckLoginCookie

        ' When the caller passes Nothing, a local dictionary is used and the collected values are
        ' not visible to the caller.
        If (dictKVP Is Nothing) Then
            dictKVP = New Dictionary(Of String, String)
        End If

        getEnvDump(bSkipNetworkCheck, ckLoginCookie, dictKVP)

        ' DetermineLoginUserType stores the category in utUserType, which UserTypeString reads on
        ' the next lines.
        Dim ut As UserType = DetermineLoginUserType(dictKVP)
        Dim strUserType As String = "UserType: " & UserTypeString

        If (dictKVP.ContainsKey("ALL_INPUT_VALUES")) Then
            strUserType &= dictKVP("ALL_INPUT_VALUES")
        End If

        ' USER_TYPE is added after ALL_INPUT_VALUES is read, so it does not appear in the returned
        ' string.
        dictKVP.Add("USER_TYPE", UserTypeString)

        Return HttpUtility.UrlEncode(strUserType)
    End Function

    Public Sub getEnvDump(ByVal bSkipNetworkCheck As Boolean, ByVal ckLoginCookie As Cookie, ByVal dictKVP As Dictionary(Of String, String))
        ' Only these header names are kept from the dump. A name listed twice still matches once
        ' per response line.
        Dim strKeys As New List(Of String)
        strKeys.Add("HTTP_AGREEMENTTYPE")
        strKeys.Add("HTTP_CONTACT_ENTITLEMENT")
        strKeys.Add("HTTP_SITE_ENTITLEMENT")
        strKeys.Add("HTTP_COMPANY_ENTITLEMENT")
        strKeys.Add("HTTP_CRMCUSTOMERTYPE")
        strKeys.Add("HTTP_CUSTOMERTYPE")
        strKeys.Add("HTTP_FIRSTNAME")
        strKeys.Add("HTTP_LASTNAME")
        strKeys.Add("HTTP_OEMPARTNER")
        strKeys.Add("HTTP_SM_USERDN")
        strKeys.Add("HTTP_COMPANYNAME")
        strKeys.Add("HTTP_SITENAME")
        strKeys.Add("HTTP_MAIL")
        strKeys.Add("HTTP_LOGIN")
        strKeys.Add("HTTP_UID")
        strKeys.Add("HTTP_VANPERSONID")
        strKeys.Add("HTTP_SECURE_PERSON")
        strKeys.Add("HTTP_COMPANYCOUNTRY")
        strKeys.Add("HTTP_COMPANYNAME")
        strKeys.Add("HTTP_CRMCOMPANYID")
        strKeys.Add("HTTP_CRMCONTACTID")
        strKeys.Add("HTTP_CRMLOGIN")
        strKeys.Add("HTTP_CRMSITEID")
        strKeys.Add("HTTP_EMPLOYEE_USERNAME")
        strKeys.Add("HTTP_FIRSTNAME")
        strKeys.Add("HTTP_LASTNAME")
        strKeys.Add("HTTP_LOGIN")
        strKeys.Add("HTTP_MAIL")
        strKeys.Add("HTTP_PARTNERTYPE")
        strKeys.Add("HTTP_SITECOUNTRY")

        ' The caller's dictionary is emptied first, so it holds only this response's values, plus
        ' ALL_INPUT_VALUES.
        dictKVP.Clear()

        Dim strResponse As String = CStr(InternetUtil.Instance.getHttpResponse(ENVDUMP_URL, ckLoginCookie))
        Dim sbAllInputValues As New StringBuilder

        If (strResponse IsNot Nothing) Then
            ' The body is split on LF only. Each line is matched as "HTTP_NAME:" followed by
            ' whitespace and the rest of the line as the value.
            Dim lstConstraints As String() = strResponse.Split(vbLf.ToCharArray)

            For Each strCurrent As String In lstConstraints
                Dim rxLine As New Regex("^(?<Key>HTTP_[A-Z_]+):\s+(?<Value>.*)")

                If (rxLine.IsMatch(strCurrent)) Then
                    Dim mtLine As Match = rxLine.Match(strCurrent)
                    Dim strKey As String = mtLine.Groups.Item("Key").Value
                    Dim strValue As String = mtLine.Groups.Item("Value").Value

                    ' Matching lines are kept in two forms: the parsed pair in the dictionary, and
                    ' the raw line prefixed with '&' in ALL_INPUT_VALUES.
                    If (strKeys.Contains(strKey)) Then
                        dictKVP.Add(strKey, strValue)
                        sbAllInputValues.AppendFormat("&{0}", strCurrent)
                    End If
                End If
            Next strCurrent
        End If

        ' Always added, as an empty string when the request returned nothing or no line matched.
        dictKVP.Add("ALL_INPUT_VALUES", sbAllInputValues.ToString)
    End Sub

    ''' <summary>
    ''' Derives the category from the dump: an internal or external DN decides the branch, then the
    ''' person id or customer fields decide the category. Anything unmatched stays UNKNOWN.
    ''' </summary>
    Private Function DetermineLoginUserType(ByVal dictEnvDump As Dictionary(Of String, String)) As UserType
        Dim strEDSM_USERDN As String = String.Empty
        Dim strEDAgreementtype As String = String.Empty
        Dim strEDCRMCUSTOMERTYPE As String = String.Empty
        Dim strEDOEMPARTNER As String = String.Empty
        Dim strVALUE As String = String.Empty
        Dim strUserId As String = String.Empty
        ' Resetting first ensures a dump without a recognisable DN never keeps the category from
        ' an earlier user.
        Me.utUserType = UserType.UNKNOWN

        If (dictEnvDump.TryGetValue("HTTP_SM_USERDN", strVALUE)) Then
            ' Only the ou part, internal or external, is captured. A DN without that pattern
            ' leaves both branches below unmatched.
            Dim rxSMUser As New Regex("uid=\S+,ou=(?<intext>internal|external),o=galdalor.com")

            If (rxSMUser.IsMatch(strVALUE)) Then
                strEDSM_USERDN = rxSMUser.Match(strVALUE).Groups("intext").Value
            End If
        End If
        If (dictEnvDump.TryGetValue("HTTP_AGREEMENTTYPE", strVALUE)) Then strEDAgreementtype = strVALUE
        If (dictEnvDump.TryGetValue("HTTP_CRMCUSTOMERTYPE", strVALUE)) Then strEDCRMCUSTOMERTYPE = strVALUE
        If (dictEnvDump.TryGetValue("HTTP_OEMPARTNER", strVALUE)) Then strEDOEMPARTNER = strVALUE
        If (dictEnvDump.TryGetValue("HTTP_VANPERSONID", strVALUE)) Then strUserId = strVALUE

        ' An empty person id does not begin with "9", so it gives EMPLOYEE.
        If (StringComparer.InvariantCultureIgnoreCase.Compare(strEDSM_USERDN, "internal") = 0) Then
            If (Left(strUserId, 1) = "9") Then      'Contractors have personId beginning with 9.
                Me.utUserType = UserType.CONTRACTOR
            Else                                     'Everyone else that we have EnvDump attributes for
                Me.utUserType = UserType.EMPLOYEE
            End If
        ElseIf (StringComparer.InvariantCultureIgnoreCase.Compare(strEDSM_USERDN, "external") = 0) Then
            ' The reseller check comes first, so a reseller that also has an OEM partner value is
            ' a PARTNER.
            If (StringComparer.InvariantCultureIgnoreCase.Compare(strEDCRMCUSTOMERTYPE, "RESELLER") = 0) Then        'Resellers are partners
                Me.utUserType = UserType.PARTNER

            ElseIf ((Not (StringComparer.InvariantCultureIgnoreCase.Compare(strEDOEMPARTNER, "NONE") = 0)) And (strEDOEMPARTNER.Length > 0)) Then        'OEMs are special for NOW, other stuff maybe, but not sure.
                Me.utUserType = UserType.OEM
            ElseIf (StringComparer.InvariantCultureIgnoreCase.Compare(strEDCRMCUSTOMERTYPE, "End User") = 0) Then        'End users are customers.
                Me.utUserType = UserType.CUSTOMER
            End If
        End If

        Return Me.utUserType
    End Function
#End Region

End Class
