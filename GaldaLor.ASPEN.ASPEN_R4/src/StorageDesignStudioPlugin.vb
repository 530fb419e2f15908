Imports com.galdalor.pelnevan.synergy.pluginAPI

Imports GaldaLor.Synergy.Core.ModelSupport
Imports GaldaLor.Synergy.MyPortfolio
Imports GaldaLor.Synergy.MyPortfolio.Model
Imports GaldaLor.Synergy.Plugin
Imports GaldaLor.Synergy.Plugin.Interfaces
Imports GaldaLor.Synergy.Resources
Imports System.ComponentModel.Composition
Imports System.Windows.Controls
Imports System.Windows.Media.Imaging

''' <summary>
''' Storage Design Studio 4 Plugin Implementation
''' </summary>
''' <remarks>Modifications for SDS4</remarks>
<Export(GetType(IPlugin))>
Public Class StorageDesignStudioPlugin
    Implements IPlugin


    ' Following two functions are to satisfy an Interface framework requirement.
    Private strPluginId As String = "com.galdalor.ngs.StorageDesignStudio"
    ''' <summary>
    ''' strPluginName feeds Name, MenuText and ButtonText, so changing it renames the tool
    ''' everywhere those three are shown.
    ''' </summary>
    Private strPluginName As String = "Storage Design Studio 4"

    Private m_Owner As ScenarioModel

#Region " IPlugin Interface Properties "
    ''' <summary>
    ''' Returns the fixed identifier; nothing in this class writes strPluginId, so it is constant
    ''' for the plugin's lifetime.
    ''' </summary>
    Public ReadOnly Property Id As String Implements IPlugin.Id
        Get
            Return strPluginId
        End Get
    End Property
    Public ReadOnly Property Name As String Implements IPlugin.Name
        Get
            Return strPluginName
        End Get
    End Property

    Public ReadOnly Property Order As Integer Implements IPlugin.Order
        Get
            ' Integer.MinValue + 20 is -2147483628; adding a positive 20 to MinValue cannot
            ' overflow, and it leaves twenty smaller values free below it.
            Return Integer.MinValue + 20     ' should appear after splitter and first plugin (Editor)
        End Get
    End Property

    Public ReadOnly Property Category As IPluginCategory Implements IPlugin.Category
        Get
            ' Files the plugin under the Legacy category, which fits the LegacyPluginView wrapper
            ' that CreateView returns.
            Return PluginHelper.Legacy

        End Get
    End Property

    Public ReadOnly Property HelpUrl As String Implements IPlugin.HelpUrl
        Get
            ' Returns String.Empty rather than Nothing, so this property never yields a null
            ' reference.
            Return String.Empty
        End Get
    End Property

    Public Function IsEnabled() As Boolean Implements IPlugin.IsEnabled
        ' Unconditionally True; no state in this class can disable the plugin.
        Return True
    End Function

    Public Function IsVisible() As Boolean Implements IPlugin.IsVisible
        ' Unconditionally True; the plugin cannot hide itself.
        Return True
    End Function
    Public ReadOnly Property JumboPluginBitmap As System.Windows.Media.Imaging.BitmapImage Implements IPlugin.JumboPluginBitmap
        Get
            ' Each bitmap property maps to one fixed PluginIcons resource; by resource name: Jumbo
            ' 128, Large 64, Medium 48, Small 32 and Tiny 16 pixels.
            Return PluginIcons.SDS4_128x128
        End Get
    End Property

    Public ReadOnly Property LargePluginIcon As System.Windows.Media.Imaging.BitmapImage Implements IPlugin.LargePluginIcon
        Get
            Return PluginIcons.SDS4_64x64
        End Get
    End Property

    Public ReadOnly Property MediumPluginBitmap As System.Windows.Media.Imaging.BitmapImage Implements IPlugin.MediumPluginBitmap
        Get
            Return PluginIcons.SDS4_48x48
        End Get
    End Property

    Public ReadOnly Property SmallPluginBitmap As System.Windows.Media.Imaging.BitmapImage Implements IPlugin.SmallPluginBitmap
        Get
            Return PluginIcons.SDS4_32x32
        End Get
    End Property

    Public ReadOnly Property TinyPluginBitmap As System.Windows.Media.Imaging.BitmapImage Implements IPlugin.TinyPluginBitmap
        Get
            Return PluginIcons.SDS4_16x16
        End Get
    End Property

    Public ReadOnly Property MenuText As String Implements IPlugin.MenuText
        Get
            ' Menu and button labels reuse the plugin name rather than holding their own text.
            Return strPluginName
        End Get
    End Property
    Public ReadOnly Property ButtonText As String Implements IPlugin.ButtonText
        Get
            Return strPluginName
        End Get
    End Property
    Public ReadOnly Property SupportEmailAddress As String Implements IPlugin.SupportEmailAddress
        Get
            ' Returns String.Empty, never Nothing.
            Return String.Empty
        End Get
    End Property
    Public ReadOnly Property Version As System.Version Implements IPlugin.Version
        Get
            Return New System.Version(0, 0, 0, 0)
        End Get
    End Property
#End Region



#Region " - Render Function -"

    ''' <summary>
    ''' Creates the UI and performs other run-time instantiations needed by a plugin.
    ''' </summary>
    ''' <param name="scenarioModel">The root of the ScenarioModel. Plugins may get
    ''' any data out of this they need; plugins that change data or objects in the
    ''' scenario must fire events to notify everyone else of these changes. The
    ''' ScenarioModel also contains the ModelRoot through which public data access
    ''' to the ScenarioModel is provided.</param>
    ''' <param name="owner">The Aspen main Window. Required to allow the EntityModel
    ''' to set the CWA during dialogs (hopefully, though, we won't have any such
    ''' DialogBoxes).</param>
    ''' <param name="project">The MyPortfolio Project. Allows access to
    ''' Project-level information for the currently selected Project.</param>
    ''' <param name="scenarioMetadata">MyPortfolio metadata for the Scenario
    ''' currently being edited.</param>
    ''' <returns>The UserControl which is the plugin's UI.</returns>
    ''' <remarks>Plugins may get any data out of the ScenarioModel they need;
    ''' plugins that change data or objects in the scenario must fire events to
    ''' notify everyone else of these changes. The ScenarioModel also contains the
    ''' ModelRoot through which public data access to the ScenarioModel is provided.
    ''' 
    ''' <para>Aspen does not enforce the presence of a menu or toolstrip for a
    ''' UserControl. If you decide to have either you must manage the merging of
    ''' the chrome with your parent. As an example, the BomDefinition plugin
    ''' embeds the ProjectExplorer's MenuStrip and ToolStrip into its ToolStripPanel
    ''' since it allows ToolStrips to be repositioned inside of one.</para></remarks>
    Public Function CreateView(ByVal scenarioModel As GaldaLor.Synergy.Model.Things.ScenarioModel,
                               ByVal owner As IPluginContext,
                               ByVal project As Project,
                               ByVal scenarioMetaData As ScenarioMetadata) As System.Windows.Controls.UserControl _
                        Implements IPlugin.CreateView

        ' Saved state comes from the host context; Nothing or an empty string is treated below as
        ' no saved state.
        Dim strLibrarySerial As String = owner.SerializedPluginState

        ' Stays Nothing unless saved state exists, and frmMain then receives Nothing as its root
        ' node.
        Dim rootNodeData As MyPortfolioDataRootNode = Nothing

        If Not String.IsNullOrEmpty(strLibrarySerial) Then
            ' DirectCast throws InvalidCastException if the rebuilt node is not a
            ' MyPortfolioDataRootNode; nothing here catches it, so the exception leaves
            ' CreateView.
            rootNodeData = DirectCast(MyPortfolioNodeFactory.Instance.createNode(strLibrarySerial), MyPortfolioDataRootNode)
        End If

        ' frmMain receives this plugin instance, the host context, the model, project, metadata
        ' and the restored root node or Nothing.
        Dim form As New frmMain(Me, owner, scenarioModel, project, scenarioMetaData, rootNodeData)
        ' Wraps the Windows Forms window in LegacyPluginView, the object returned as the
        ' UserControl the interface requires.
        Dim myview As New LegacyPluginView(form)

        ' Every call builds a fresh form and view; nothing is cached between calls.
        Return myview

    End Function

    ''' <summary>
    ''' Indicates which buttons will be visible in the toolstrip's close area of which plugin is currently active.
    ''' </summary>
    Public ReadOnly Property ToolbarCloseButtons As Interfaces.ToolbarCloseButtons Implements IPlugin.ToolbarCloseButtons
        Get
            ' Only the Minimize value is returned, so the close area gets just that one button.
            Return Interfaces.ToolbarCloseButtons.Minimize
        End Get
    End Property

#End Region


End Class
