Imports System.Reflection

''' <summary>
''' Offers an implementation of availiable Plugins using Interface architecture 
''' </summary>
Public Class PluginServices

    ''' <summary>
    ''' Describes one discovered plugin class: the file it came from, its full type name, and
    ''' the interface it matched under two spellings, which CreateInstance tries in turn.
    ''' </summary>
    Structure AvailablePlugin
        Public AssemblyPath As String
        Public ClassName As String
        ''' <summary>
        ''' ExamineAssembly always sets this to False, so enabling a plugin is left to whoever
        ''' holds the returned array.
        ''' </summary>
        Public Enabled As Boolean
        ' Identification for simplest match for loading any class inheriting
        Public Implementation1 As String
        ' Identification for simplest match for loading the class itself
        Public Implementation2 As String

    End Structure

    ''' <summary>
    ''' Scans strPath for .dll files and returns one entry per public, non-abstract class
    ''' implementing strInterface; returns Nothing when the folder is missing or no class
    ''' matches.
    ''' </summary>
    Public Shared Function FindPlugins(ByVal strPath As String, _
                                       ByVal strInterface As String) As AvailablePlugin()

        Dim FoundAssembly As Assembly
        Dim CurrentAssembly As String
        Dim Plugins As New ArrayList


        ' if the path does not exist than exit
        If Not IO.Directory.Exists(strPath) Then
            ' Callers get Nothing here rather than an empty array, the same as when no plugin
            ' is found.
            Return Nothing
        End If

        For Each CurrentAssembly In _
                    IO.Directory.GetFileSystemEntries(strPath, "*.dll")

            ' A file that fails to load or whose types cannot be read is skipped, and scanning
            ' continues with the next file.
            Try
                FoundAssembly = Assembly.LoadFile(CurrentAssembly)
                ExamineAssembly(FoundAssembly, strInterface, Plugins)

            Catch ex As ReflectionTypeLoadException
                Dim ex1 As Exception() = ex.LoaderExceptions
                ' maybe exit the entire operation and rethrow 

            Catch ex As Exception
                ' maybe exit the entire operation and rethrow

            End Try


        Next CurrentAssembly


      
        ' With zero plugins this declares an upper bound of -1, which is an empty array and
        ' never reaches CopyTo.
        Dim FinalArray(Plugins.Count - 1) As AvailablePlugin

        ' A nonzero Count converts to True, so a folder with, say, 3 matches returns a
        ' 3-element array.
        If Plugins.Count Then
            Plugins.CopyTo(FinalArray)
            Return FinalArray
        End If

        Return Nothing

    End Function


    Private Shared Sub ExamineAssembly(ByVal objDLL As Assembly, _
                                       ByVal strInterface As String, _
                                       ByVal Plugins As ArrayList)

        Dim IFace As Type
        Dim oClasses As Type
        Dim NewPlugin As AvailablePlugin

        ' GetTypes can throw ReflectionTypeLoadException, which propagates to the catch in
        ' FindPlugins so the whole assembly is skipped.
        For Each oClasses In objDLL.GetTypes

            If oClasses.IsPublic Then


                ' Interfaces also carry the Abstract attribute, so this excludes interface
                ' declarations as well as abstract classes.
                If ((oClasses.Attributes And TypeAttributes.Abstract) _
                              <> TypeAttributes.Abstract) Then

                    ' check to see if the public class matches the 
                    ' required interface. subclass(True) will test 
                    ' all parent classes and subclasses. 
                    IFace = oClasses.GetInterface(strInterface, True)


                    ' A class that implements the interface several times through its
                    ' ancestors still yields a single entry, because GetInterface returns one
                    ' match per class.
                    If IFace IsNot Nothing Then

                        NewPlugin = New AvailablePlugin
                        NewPlugin.AssemblyPath = objDLL.Location
                        NewPlugin.ClassName = oClasses.FullName
                        NewPlugin.Implementation1 = IFace.FullName
                        NewPlugin.Implementation2 = IFace.Name
                        NewPlugin.Enabled = False
                        Plugins.Add(NewPlugin)

                    End If

                End If

            End If

        Next oClasses

    End Sub


    ''' <summary>
    ''' Loads the plugin's assembly and tries three names in order until one yields an object;
    ''' any exception returns Nothing instead of propagating.
    ''' </summary>
    Public Shared Function CreateInstance(ByVal Plugin As AvailablePlugin) As Object


        Dim objMyPlugin As Object
        Dim objmyAssembly As Assembly

        Try

            objmyAssembly = Assembly.LoadFrom(Plugin.AssemblyPath)

            objMyPlugin = objmyAssembly.CreateInstance(Plugin.ClassName)

            ' if the last createInstance failed an exception will NOT be raised
            ' if the class ddi not exists an the result value is Nothing.

            ' So you have to check the result and execute a new try..
            If objMyPlugin Is Nothing Then
                objMyPlugin = objmyAssembly.CreateInstance(Plugin.Implementation2)

                If objMyPlugin Is Nothing Then
                    objMyPlugin = objmyAssembly.CreateInstance(Plugin.Implementation1)
                End If
            End If


        Catch ex As Exception

            Return Nothing
        End Try

        Return objMyPlugin

    End Function

End Class
