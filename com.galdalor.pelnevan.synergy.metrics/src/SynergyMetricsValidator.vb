' Optionally posts the metrics log, then checks the locally stored server response and returns
' whether the user may continue. validateMetrics loads the response with createFromDefaultFile and
' confirms it belongs to the logged-in user. It copies user type, entitlements and
' environment-dump info into LoginUtil. It then rejects a revoked activation or a synergy_none
' entitlement, and grades the response age to warn or disable. The age in minutes is encrypted
' into the Authentication section of SynergySettings, and getLastLoginTimeDiff reads it back. The
' class is a lazily created singleton.
Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.bootstrap
Imports System.Web
Imports System.Windows.Forms

Public Class SynergyMetricsValidator
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################
    '##########################################################       Construction         ###########################################################################################
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################

#Region "Construction"
    ''' <summary>
    ''' Created on the first read of Instance and only assigned there, so one validator serves the
    ''' whole process.
    ''' </summary>
    Private Shared smvInstance As SynergyMetricsValidator = Nothing

    ''' <summary>
    ''' Guards the null check and creation in Instance so that concurrent first calls build only one
    ''' validator.
    ''' </summary>
    Private Shared lckInstance As New Object

    Public Shared ReadOnly Property Instance As SynergyMetricsValidator
        Get
            ' The lock is taken on every read, not just the first, so creation can never race.
            SyncLock lckInstance
                If smvInstance Is Nothing Then
                    smvInstance = New SynergyMetricsValidator
                End If
                Return smvInstance
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Private so that Instance is the only way to obtain a validator.
    ''' </summary>
    Private Sub New()
    End Sub
#End Region ' Construction
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################
    '##########################################################  Validate Metrics         ############################################################################################
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################
    '#################################################################################################################################################################################

    ''' <summary>
    '''     The method to send metrics and validate the user. The user's type and entitlements are stored,
    '''     and we are notified if they've been revoked or if the last login is too long ago.
    ''' </summary>
    ''' <param name="frmOwner">The window that will own any message boxes we create.</param>
    ''' <param name="bPostMetrics">True to post the metrics log before validating.</param>
    ''' <returns>True if the user information was validated successfully, even if a warning was shown. False if there was an
    ''' error, e.g. revoked.</returns>
    Public Function validateMetrics(ByVal frmOwner As Form, ByVal bPostMetrics As Boolean) As Boolean
        Dim bSuccess As Boolean = False

        Dim mlLog As SynergyMetricsLog = SynergyMetricsLog.Instance
        Dim mpData As New SynergyMetricsPost

        ' When bPostMetrics is False the post is skipped and counted as successful.
        If bPostMetrics Then
            ' The whole shared log goes to the fixed endpoint; the result only decides whether the
            ' post's Response is examined below.
            bSuccess = mpData.postData(mlLog, "http://stats.example/PostMetrics/PostMetrics.ashx")
        Else
            bSuccess = True
        End If

        ' The post outcome gates only this block; the checks that follow read the response from
        ' createFromDefaultFile whether or not the post succeeded.
        If bSuccess Then
            Dim msrResponse As SynergyMetricsResponse = mpData.Response
            If Not msrResponse Is Nothing Then
                Dim lsRevokedKeys As List(Of String) = msrResponse.RevokedKeys
            End If
        End If

        ' Process response.
        Dim myResponse As SynergyMetricsResponse = SynergyMetricsResponse.createFromDefaultFile()
        ' Stays False unless a branch below sets it, so a missing or mismatched response returns
        ' False.
        Dim bOK As Boolean = False

        ' Title and message for the deferred MessageBox at the end; they stay Nothing on the paths
        ' that show an HtmlMessageBox, so only one dialog appears.
        Dim sTitle As String = Nothing
        Dim sMsg As String = Nothing
        Dim mbiIcon As MessageBoxIcon = MessageBoxIcon.None
        Dim bMatchingUser As Boolean = False

        ' bMatchingUser can only become True inside this test, so the matching branch below always
        ' has a non-null response.
        If (Not myResponse Is Nothing) Then
            ' Check that the username matches the current login name. Only raise the
            ' matching user error if user is logged in. If not logged in do not raise
            ' the event.
            If LoginUtil.Instance.Authenticated Then
                ' The comparison ignores case and culture, so "Admin" in the response matches a
                ' login of "admin".
                If StringComparer.InvariantCultureIgnoreCase.Compare(myResponse.LoginName, LoginUtil.Instance.LoginName) = 0 Then
                    bMatchingUser = True
                End If
            Else
                bMatchingUser = True
            End If
        End If
        If bMatchingUser Then
            ' OK.
            ' Post metrics with the env dump code.
            SynergyMetricsLog.logData("com.galdalor.pelnevan.synergy.SynergyApp", MetricCode.NowEnvironmentDump, MetricSubCode.None, HttpUtility.UrlEncode(myResponse.EnvDump))

            ' User type, entitlements and env-dump info are stored before the status checks, so
            ' they are set even on the rejecting paths.
            LoginUtil.Instance.setUserTypeAndEntitlements(myResponse.UserType, myResponse.Entitlements)
            LoginUtil.Instance.setUserInfoFromEnvDump(myResponse.EnvDump)

            ' A revoked activation shows its own HTML dialog and skips the entitlement and age
            ' checks.
            If myResponse.StatusCode = "ERR_ACTIVATION_REVOKED" Then
                bOK = False
                HtmlMessageBox.ShowMessage(frmOwner, My.Resources.TITLE_ACTIVATION_REVOKED, My.Resources.MSG_ACTIVATION_REVOKED, Nothing, 0)
            Else
                Dim bSynergyNoneFound As Boolean = False
                ' Any entitlement equal to synergy_none, ignoring case, refuses access even when
                ' the status code is not a revocation.
                For Each sEntitlement As String In myResponse.Entitlements
                    If StringComparer.InvariantCultureIgnoreCase.Compare(sEntitlement, "synergy_none") = 0 Then
                        bSynergyNoneFound = True
                        Exit For
                    End If
                Next

                If bSynergyNoneFound Then
                    bOK = False
                    HtmlMessageBox.ShowMessage(frmOwner, My.Resources.TITLE_ACCESS_REVOKED, My.Resources.MSG_ACCESS_REVOKED, Nothing, 0)
                Else
                    Dim ss As SynergySettings = SynergySettings.Instance
                    Dim bStoreSettings As Boolean = True

                    ' Show a warning for a last login more than 7 days ago, disable after 14 days.
                    Dim dLastLoginTimeDiff As Double = getLastLoginTimeDiff()

                    ' Positive when the response timestamp lies in the past; for example, a
                    ' timestamp 9 days old gives about 12960 minutes and lands in the mild-warning
                    ' branch.
                    Dim tsLastLoginDiff As TimeSpan = DateTime.UtcNow - myResponse.TimeStamp
                    Dim totalMinutesDiff As Double = tsLastLoginDiff.TotalMinutes
                    ' A timestamp more than 180 minutes in the future, such as -200 minutes, is
                    ' treated as a wrong clock: validation fails and the difference is not stored.
                    If totalMinutesDiff < -180 Then
                        ' Allow it for a few hours, to take care of time zone differences.
                        bOK = False
                        sTitle = My.Resources.TITLE_TIME_INCORRECT
                        sMsg = My.Resources.MSG_TIME_INCORRECT
                        mbiIcon = MessageBoxIcon.Error

                        bStoreSettings = False
                    ElseIf tsLastLoginDiff.TotalDays > 14 Then
                        dLastLoginTimeDiff = totalMinutesDiff

                        ' Only this branch calls save, so the disabling age is persisted at once;
                        ' the common store below then sets the same value again without saving.
                        ss.setValue("Authentication", "lastLoginTimeDiff", Crypto.Instance.encryptIniValue(CStr(dLastLoginTimeDiff)))
                        ss.save()

                        bOK = False
                        sTitle = My.Resources.TITLE_SYNERGY_DISABLED
                        sMsg = My.Resources.MSG_SYNERGY_DISABLED
                        mbiIcon = MessageBoxIcon.Error
                    ElseIf tsLastLoginDiff.TotalDays > 11 Then
                        bOK = True
                        sTitle = My.Resources.TITLE_WARNING
                        sMsg = My.Resources.MSG_HARSH_WARNING
                        mbiIcon = MessageBoxIcon.Warning
                    ElseIf tsLastLoginDiff.TotalDays > 7 Then
                        bOK = True
                        sTitle = My.Resources.TITLE_WARNING
                        sMsg = My.Resources.MSG_MILD_WARNING
                        mbiIcon = MessageBoxIcon.Warning
                    Else
                        bOK = True
                    End If

                    ' False only in the wrong-clock case.
                    If bStoreSettings Then
                        dLastLoginTimeDiff = totalMinutesDiff
                        ss.setValue("Authentication", "lastLoginTimeDiff", Crypto.Instance.encryptIniValue(CStr(dLastLoginTimeDiff)))
                    End If
                End If
            End If
        Else
            ' Reached when the response file gave Nothing or belongs to a different logged-in
            ' user.
            bOK = False

            HtmlMessageBox.ShowMessage(frmOwner, My.Resources.TITLE_RESPONSE_INVALID, My.Resources.MSG_RESPONSE_INVALID, Nothing, 0)
        End If

        ' Shows at most one deferred dialog, after bringing the owner forward so the box appears
        ' above it.
        If (Not sTitle Is Nothing) And (Not sMsg Is Nothing) Then
            frmOwner.BringToFront()
            MessageBox.Show(frmOwner, sMsg, sTitle, MessageBoxButtons.OK, mbiIcon)
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' Returns the stored response age in minutes, or 0 when LoginUtil requests a reset, nothing is
    ''' stored, or decryption yields Nothing.
    ''' </summary>
    Private Function getLastLoginTimeDiff() As Double
        If LoginUtil.Instance.ResetLastLoginTimeDiff Then
            Return 0
        End If

        Dim ss As SynergySettings = SynergySettings.Instance
        Dim sLastLoginTimeDiffEncrypted As String = CStr(ss.getValue("Authentication", "lastLoginTimeDiff", String.Empty))
        If sLastLoginTimeDiffEncrypted.Length > 0 Then
            ' A Nothing result is mapped to an empty string so that the length test below treats
            ' it like a missing value.
            sLastLoginTimeDiffEncrypted = Crypto.Instance.decryptIniValue(sLastLoginTimeDiffEncrypted)
            If sLastLoginTimeDiffEncrypted Is Nothing Then
                sLastLoginTimeDiffEncrypted = String.Empty
            End If
        End If
        Dim dLastLoginTimeDiff As Double = 0
        If sLastLoginTimeDiffEncrypted.Length > 0 Then
            ' Reverses the CStr used when the value was stored in validateMetrics.
            dLastLoginTimeDiff = CDbl(sLastLoginTimeDiffEncrypted)
        End If
        Return dLastLoginTimeDiff
    End Function

End Class
