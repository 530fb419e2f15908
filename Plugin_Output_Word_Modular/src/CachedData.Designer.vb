Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The strongly typed resources of CachedData.resx.</summary>
    <Global.System.Diagnostics.DebuggerNonUserCode(),
     Global.System.Runtime.CompilerServices.CompilerGenerated(),
     Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module CachedData

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Plugin_Output_Word_Modular.CachedData", GetType(CachedData).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>The document modules (DocList rows), gzipped XML.</summary>
        Friend ReadOnly Property DocList_xml() As Byte()
            Get
                Return CType(ResourceManager.GetObject("DocList_xml", resourceCulture), Byte())
            End Get
        End Property

        ''' <summary>The modules of each preset in order (PresetMembers rows), gzipped XML.</summary>
        Friend ReadOnly Property PresetMembers_xml() As Byte()
            Get
                Return CType(ResourceManager.GetObject("PresetMembers_xml", resourceCulture), Byte())
            End Get
        End Property

        ''' <summary>The preset names (Presets rows), gzipped XML.</summary>
        Friend ReadOnly Property Presets_xml() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Presets_xml", resourceCulture), Byte())
            End Get
        End Property
    End Module
End Namespace
