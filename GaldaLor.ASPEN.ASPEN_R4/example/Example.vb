Imports System.IO
Imports com.galdalor.pelnevan.synergy.pluginAPI
Imports GaldaLor.ASPEN.ASPEN_R4
Imports GaldaLor.Synergy.MyPortfolio.Model
Imports GaldaLor.Synergy.Plugin.Interfaces

''' <summary>
''' Starts Storage Design Studio the way the WPF host does, which cannot run under Mono: it makes the
''' plug-in's context for one scenario and creates frmMain as StorageDesignStudioPlugin.CreateView
''' does. No IPlugin object can exist under Mono (IPlugin names WPF types), so the plug-in is Nothing.
''' The scenario's saved state is kept in the file named on the command line, if any.
''' </summary>
Public Module Example

    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.Run(Start(New ExampleContext(If(args.Length > 0, args(0), Nothing))))
    End Sub

    ''' <summary>
    ''' The saved state becomes the plug-in's data node, and frmMain opens on it. A new scenario gets an
    ''' empty data node of the plug-in's identity, which frmMain would make from the plug-in itself.
    ''' </summary>
    Public Function Start(ByVal context As ExampleContext) As frmMain
        Dim rootNodeData As MyPortfolioDataRootNode
        If Not String.IsNullOrEmpty(context.SerializedPluginState) Then
            rootNodeData = DirectCast(MyPortfolioNodeFactory.Instance.createNode(context.SerializedPluginState), MyPortfolioDataRootNode)
        Else
            Dim identity As New PluginIdentity()
            rootNodeData = MyPortfolioNodeFactory.Instance.createDataRootNode(identity)
            rootNodeData.Specifications.DatabaseSource = identity.Name
        End If
        Return New frmMain(Nothing, context, Nothing, New Project(), New ScenarioMetadata(), rootNodeData)
    End Function

End Module

''' <summary>StorageDesignStudioPlugin's Id, Name and Version, which the data node records.</summary>
Public Class PluginIdentity
    Public ReadOnly Property Id As String = "com.galdalor.ngs.StorageDesignStudio"
    Public ReadOnly Property Name As String = "Storage Design Studio 4"
    Public ReadOnly Property Version As New Version(0, 0, 0, 0)
End Class

''' <summary>The host's side for one scenario: its saved state (in a file when one is named) and the save request.</summary>
Public Class ExampleContext
    Implements IPluginContext

    Private ReadOnly stateFile As String
    Private state As String

    Public Sub New(ByVal stateFile As String)
        Me.stateFile = stateFile
        If stateFile IsNot Nothing AndAlso File.Exists(stateFile) Then state = File.ReadAllText(stateFile)
    End Sub

    Public Property SerializedPluginState As String Implements IPluginContext.SerializedPluginState
        Get
            Return state
        End Get
        Set(ByVal value As String)
            state = value
            If stateFile IsNot Nothing Then File.WriteAllText(stateFile, value)
        End Set
    End Property

    ''' <summary>The host's Save: the plug-in writes its state.</summary>
    Public Sub RequestSave()
        RaiseEvent SaveState(Me, New PluginShouldSaveStateEventArgs())
    End Sub

    Public Sub LogMetrics(ByVal pluginMetricSubCode As Integer, ByVal data As String) Implements IPluginContext.LogMetrics
        Console.WriteLine("metric " & pluginMetricSubCode & " " & data)
    End Sub

    Public ReadOnly Property PluginSettings As IMaintainPluginSettings Implements IPluginContext.PluginSettings
    Public ReadOnly Property IsFrameworkInDevelopmentMode As Boolean Implements IPluginContext.IsFrameworkInDevelopmentMode
    Public Function IsEntitlementValid(ByVal entitlement As String) As Boolean Implements IPluginContext.IsEntitlementValid
        Return False
    End Function
    Public Sub ReportPluginSavingState(ByVal isPluginReadyForSaving As Boolean) Implements IPluginContext.ReportPluginSavingState
    End Sub
    Public Event Closing As EventHandler(Of PluginClosingEventArgs) Implements IPluginContext.Closing
    Public Event AddSystems As EventHandler(Of PluginShouldAddSystemsEventArgs) Implements IPluginContext.AddSystems
    Public Event SaveState As EventHandler(Of PluginShouldSaveStateEventArgs) Implements IPluginContext.SaveState
    Public Event PluginSavingStateChanged As EventHandler(Of PluginSavingStateEventArgs) Implements IPluginContext.PluginSavingStateChanged
End Class
