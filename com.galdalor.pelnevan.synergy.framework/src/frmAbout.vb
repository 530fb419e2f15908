Imports com.galdalor.pelnevan.synergy.bootstrap

''' <summary>
''' Help → About: product name, Synergy and framework versions, company and copyright. One
''' instance is kept and shown modally each time.
''' </summary>
Public Class frmAbout

    Private Shared objLock As New Object
    Private Shared frmInstance As frmAbout = Nothing

    Public Shared ReadOnly Property Instance() As frmAbout
        Get
            SyncLock objLock
                If frmInstance Is Nothing OrElse frmInstance.IsDisposed Then
                    frmInstance = New frmAbout
                End If
            End SyncLock
            Return frmInstance
        End Get
    End Property

    Private Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblSynergyVersion.Text = "Version " & AssemblyUtil.Instance.getSynergyVersion().ToString()
        lblFrameworkVersion.Text = "Framework Version " & AssemblyUtil.Instance.getSynergyFrameworkVersion().ToString()
        lblCompany.Text = AssemblyUtil.Instance.getAssemblyCompany(Reflection.Assembly.GetExecutingAssembly())
    End Sub

End Class
