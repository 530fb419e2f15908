Imports com.galdalor.pelnevan.synergy.common
Imports com.galdalor.pelnevan.synergy.metrics
Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' Single shared instance reached through Instance. It wraps the LoginUtil login and the
''' SynergyMetricsValidator activation check, and stores the outcome on the main form.
''' </summary>
Public Class LicensingHandler

    'Singleton Class
    Private Shared lckInstance As New Object

    ''' <summary>
    ''' Created lazily on the first read of Instance and kept for the life of the process.
    ''' </summary>
    Private Shared lhInstance As LicensingHandler = Nothing

    Private Sub New()
        'prevent instance creation
    End Sub

    Public Shared ReadOnly Property Instance() As LicensingHandler
        Get

            ' Locking on lckInstance makes the null check and the creation one step, so two
            ' threads reading Instance at once still get the same object.
            SyncLock lckInstance
                If lhInstance Is Nothing Then
                    lhInstance = New LicensingHandler
                End If
                Instance = lhInstance
            End SyncLock

        End Get
    End Property

    Public Sub login(ByVal bSkipNetworkCheck As Boolean)

        With LoginUtil.Instance

            .getContextAndLogin(bSkipNetworkCheck)

            'see SP-9250
            'if the password was invalid delete the SynergyMetrics.xml response file so that is not loaded 
            If (.InvalidPassword = True) Then
                SynergyMetricsResponse.deleteDefaultFile()
            End If

        End With


    End Sub

    Public Function postMetricsAndGetEntitlements(ByVal frmOwner As System.Windows.Forms.Form) As Boolean

        With frmMainSynergy.Instance

            ' The authentication state is read at call time, so it reflects whatever login
            ' last left on LoginUtil.
            Dim bAuth As Boolean = LoginUtil.Instance.Authenticated

            'post metrics and get entitlements
            Dim metricsValidator As SynergyMetricsValidator = SynergyMetricsValidator.Instance
            ' The result is stored on frmMainSynergy as well as returned, so code that reads
            ' bValidActivation sees the latest check.
            .bValidActivation = metricsValidator.validateMetrics(frmOwner, bAuth)

            Return .bValidActivation
        End With

    End Function

End Class
