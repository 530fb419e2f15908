Imports com.galdalor.pelnevan.synergy.pluginAPI


''' <summary>
''' Gives plug-ins the portfolio tree through IMyPortfolioProvider by forwarding every call to
''' the portfolio form.
''' </summary>
Friend Class MyPortfolioProvider

    Implements IMyPortfolioProvider

#Region "Singleton"

    ''' <summary>
    ''' Filled from frmProjects.Instance on the first read, unless a form was set first through
    ''' MyPortfolioForm.
    ''' </summary>
    Private frmMyPortfolio As frmProjects = Nothing

    Public Property MyPortfolioForm() As frmProjects
        Get
            If IsNothing(frmMyPortfolio) Then
                frmMyPortfolio = frmProjects.Instance
            End If
            Return frmMyPortfolio
        End Get
        Set(ByVal value As frmProjects)
            ' Setting a form sends all later AddFolder, AddSolution and GetMyPortfolioRootNode
            ' calls to it. Setting Nothing makes the next read fall back to
            ' frmProjects.Instance.
            frmMyPortfolio = value
        End Set
    End Property

    ''' <summary>
    ''' Private, so Instance is the only way to get a provider.
    ''' </summary>
    Private Sub New()
    End Sub

    Private Shared mppInstance As MyPortfolioProvider = Nothing

    Private Shared objLock As New Object

    Public Shared ReadOnly Property Instance() As MyPortfolioProvider

        Get

            ' The lock makes the check and the creation one step, so concurrent callers share
            ' one provider.
            SyncLock (objLock)

                If (mppInstance Is Nothing) Then

                    mppInstance = New MyPortfolioProvider

                End If

            End SyncLock

            Return mppInstance

        End Get

    End Property

#End Region

    ''' <summary>
    ''' Each interface member passes its arguments straight to MyPortfolioForm. The form decides
    ''' where the new node goes and what is returned.
    ''' </summary>
    Public Function AddFolder(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As System.Windows.Forms.IWin32Window) As MyPortfolioFolder Implements IMyPortfolioProvider.AddFolder

        Return MyPortfolioForm.AddFolder(parentNode, parentWnd)

    End Function

    Public Function AddSolution(ByVal parentNode As MyPortfolioNode, ByVal parentWnd As System.Windows.Forms.IWin32Window) As MyPortfolioSolution Implements IMyPortfolioProvider.AddSolution

        Return MyPortfolioForm.AddSolution(parentNode, parentWnd)

    End Function

    Public Function GetMyPortfolioRootNode() As MyPortfolioRoot Implements IMyPortfolioProvider.GetMyPortfolioRootNode

        Return MyPortfolioForm.GetMyPortfolioRootNode

    End Function

End Class
