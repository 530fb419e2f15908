Imports com.galdalor.pelnevan.synergy.bootstrap

''' <summary>
''' Start-up window shown by SynergyFramework.onInitialize. As soon as it is visible it signs the
''' user in and checks the activation through LicensingHandler, showing each step, then closes.
''' A failed check leaves frmMainSynergy.bValidActivation False (the validator has already told
''' the user why), so the main window closes on Load and the program ends.
''' </summary>
Public Class frmSplashScreen

    ''' <summary>
    ''' The check runs once, on the first time the window becomes visible.
    ''' </summary>
    Private bChecked As Boolean = False

    ''' <summary>
    ''' The check runs here, after the window is on screen, because the main form is created and
    ''' loaded right after onInitialize returns; waiting for Shown would be too late.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        MyBase.SetVisibleCore(value)
        If value AndAlso Not bChecked Then
            bChecked = True
            checkLicense()
            Close()
        End If
    End Sub

    Private Sub frmSplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblVersion.Text = "Version " & AssemblyUtil.Instance.getSynergyVersion().ToString()
    End Sub

    ''' <summary>
    ''' Sign-in first, then the metrics post that brings back the entitlements and activation
    ''' state. Returns that state.
    ''' </summary>
    Private Function checkLicense() As Boolean
        showProgress("Detecting Context", 10)
        LicensingHandler.Instance.login(False)

        showProgress("Contacting Entitlements Server", 50)
        Dim bValid As Boolean = LicensingHandler.Instance.postMetricsAndGetEntitlements(Me)

        showProgress(IIf(bValid, "Finished", "Activation is not valid"), 100)
        Return bValid
    End Function

    Private Sub showProgress(ByVal strMessage As String, ByVal nPercent As Integer)
        lblStatus.Text = String.Format("Initialization Progress: {0}", strMessage)
        pbProgress.Value = nPercent
        Refresh()
    End Sub

End Class
