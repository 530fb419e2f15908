Imports System.IO
Imports System.Reflection

''' <summary>
''' Finds the plug-ins once, on first use: every assembly (*.dll) in the application directory
''' that references this API is loaded, and one instance of each public non-abstract subclass of
''' SynergyPlugin in it is created with its parameterless constructor. Assemblies are taken in file
''' name order. An assembly or plug-in that cannot be loaded or created is skipped.
''' </summary>
Public Class SynergyPluginManager

    Private Shared objLock As New Object
    Private Shared spmInstance As SynergyPluginManager = Nothing

    Private lstPlugins As New List(Of SynergyPlugin)

    Private Sub New()
        loadPlugins(AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    Public Shared Function getInstance() As SynergyPluginManager
        SyncLock objLock
            If spmInstance Is Nothing Then
                spmInstance = New SynergyPluginManager
            End If
        End SyncLock
        Return spmInstance
    End Function

    Public Function getPlugins() As SynergyPlugin()
        Return lstPlugins.ToArray()
    End Function

    ''' <summary>
    ''' The plug-in whose getPluginId is strPluginId, or Nothing.
    ''' </summary>
    Public Function getPluginById(ByVal strPluginId As String) As SynergyPlugin
        Return lstPlugins.FirstOrDefault(Function(p) p.getPluginId() = strPluginId)
    End Function

    Public Shared Function findPlugin(ByVal strPluginId As String) As SynergyPlugin
        Return getInstance().getPluginById(strPluginId)
    End Function

    Private Sub loadPlugins(ByVal strDirectory As String)
        Dim apiAssembly As Assembly = GetType(SynergyPlugin).Assembly
        Dim strApiName As String = apiAssembly.GetName().Name
        Dim files As String() = Directory.GetFiles(strDirectory, "*.dll")
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        For Each strFile As String In files
            Dim asm As Assembly
            Try
                asm = Assembly.LoadFrom(strFile)
            Catch ex As Exception
                Continue For
            End Try
            If asm Is apiAssembly OrElse Not asm.GetReferencedAssemblies().Any(Function(n) n.Name = strApiName) Then Continue For
            For Each t As Type In getLoadableTypes(asm)
                If t IsNot Nothing AndAlso t.IsPublic AndAlso Not t.IsAbstract AndAlso t.IsSubclassOf(GetType(SynergyPlugin)) Then
                    Try
                        lstPlugins.Add(CType(Activator.CreateInstance(t), SynergyPlugin))
                    Catch ex As Exception
                        Trace.WriteLine("Plug-in " & t.FullName & " could not be created: " & ex.Message)
                    End Try
                End If
            Next
        Next
    End Sub

    Private Shared Function getLoadableTypes(ByVal asm As Assembly) As Type()
        Try
            Return asm.GetTypes()
        Catch ex As ReflectionTypeLoadException
            Return ex.Types
        End Try
    End Function

End Class
