Imports com.galdalor.pelnevan.synergy.pluginAPI

''' <summary>
''' Picks the details handler for a node selected in the portfolio tree.
''' </summary>
Public Class MyPortfolioDetailsHandlerFactory

    Private Shared objLock As New Object
    Private Shared mpdhfInstance As MyPortfolioDetailsHandlerFactory = Nothing

    Public Sub New()

    End Sub

    Public Shared ReadOnly Property Instance() As MyPortfolioDetailsHandlerFactory
        Get

            ' The lock covers only the check and the creation; the return below reads the
            ' field after it has been set.
            SyncLock objLock

                If mpdhfInstance Is Nothing Then
                    mpdhfInstance = New MyPortfolioDetailsHandlerFactory
                End If

            End SyncLock

            Return mpdhfInstance

        End Get
    End Property

    ''' <summary>
    ''' Never returns Nothing. A data root node asks its plugin first and falls back to
    ''' DefaultPluginDetailsHandler. A solution node gets DefaultSolutionDetailsHandler. A
    ''' Nothing node, or any other node type, gets DefaultMyPortfolioDetailsHandler.
    ''' </summary>
    Public Function createHandler(ByVal mpNode As MyPortfolioNode) As IMyPortfolioDetailsHandler

        Dim result As IMyPortfolioDetailsHandler = Nothing

        If IsNothing(mpNode) = False Then

            'see if it's the root node for a solution tree
            If TypeOf (mpNode) Is MyPortfolioDataRootNode Then
                'if it is, get the plugin object
                Dim mpRootNode As MyPortfolioDataRootNode = DirectCast(mpNode, MyPortfolioDataRootNode)
                'Retrieve the plugin ID for the current selected plugin
                Dim spm As SynergyPluginManager = SynergyPluginManager.getInstance
                ' The plugin is looked up by the ID stored in the root node's specifications.
                ' If the lookup returns Nothing, the plugin step is skipped and the fallback
                ' below is used.
                Dim plugin As SynergyPlugin = spm.getPluginById(mpRootNode.Specifications.PluginID)
                'get the project details handler from the object
                If IsNothing(plugin) = False Then
                    ' The plugin receives the node itself, so it can choose a handler per root
                    ' node. A Nothing result from it also falls through to the default below.
                    result = plugin.getMyPortfolioDetailsHandler(mpNode)
                End If
                'if result isn't set get the default mpdata root node handler, if is to handle errors.
                If IsNothing(result) Then
                    result = DefaultPluginDetailsHandler.Instance
                End If

            ElseIf TypeOf (mpNode) Is MyPortfolioSolution Then

                result = DefaultSolutionDetailsHandler.Instance

            End If

        End If

        'Something went wrong, return the default handler
        If IsNothing(result) Then
            ' Reached for a Nothing node, or for a node that is neither a data root nor a
            ' solution.
            result = DefaultMyPortfolioDetailsHandler.Instance
        End If

        Return result

    End Function

End Class
