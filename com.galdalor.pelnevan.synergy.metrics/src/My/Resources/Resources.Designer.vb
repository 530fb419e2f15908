Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("com.galdalor.sepo.synergy.metrics.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Access to Synergy has been revoked by your administrator. Please contact support if you feel your access has been denied in error..
        '''</summary>
        Friend ReadOnly Property MSG_ACCESS_REVOKED() As String
            Get
                Return ResourceManager.GetString("MSG_ACCESS_REVOKED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Your license key for Synergy has been revoked. Please use a different license key. Please contact support if you feel your access has been denied in error..
        '''</summary>
        Friend ReadOnly Property MSG_ACTIVATION_REVOKED() As String
            Get
                Return ResourceManager.GetString("MSG_ACTIVATION_REVOKED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Synergy will stop functioning unless your system time is corrected..
        '''</summary>
        Friend ReadOnly Property MSG_HARSH_WARNING() As String
            Get
                Return ResourceManager.GetString("MSG_HARSH_WARNING", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please check your system time..
        '''</summary>
        Friend ReadOnly Property MSG_MILD_WARNING() As String
            Get
                Return ResourceManager.GetString("MSG_MILD_WARNING", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Invalid response to activation.  Please contact support..
        '''</summary>
        Friend ReadOnly Property MSG_RESPONSE_INVALID() As String
            Get
                Return ResourceManager.GetString("MSG_RESPONSE_INVALID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Synergy will stop functioning until the conflicts are resolved..
        '''</summary>
        Friend ReadOnly Property MSG_SYNERGY_DISABLED() As String
            Get
                Return ResourceManager.GetString("MSG_SYNERGY_DISABLED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Synergy has been disbaled until your system time is corrected..
        '''</summary>
        Friend ReadOnly Property MSG_SYNERGY_DISABLED_TIME_INCORRECT() As String
            Get
                Return ResourceManager.GetString("MSG_SYNERGY_DISABLED_TIME_INCORRECT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The current system time does not seem to be correct..
        '''</summary>
        Friend ReadOnly Property MSG_TIME_INCORRECT() As String
            Get
                Return ResourceManager.GetString("MSG_TIME_INCORRECT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Access Revoked.
        '''</summary>
        Friend ReadOnly Property TITLE_ACCESS_REVOKED() As String
            Get
                Return ResourceManager.GetString("TITLE_ACCESS_REVOKED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Activation Revoked.
        '''</summary>
        Friend ReadOnly Property TITLE_ACTIVATION_REVOKED() As String
            Get
                Return ResourceManager.GetString("TITLE_ACTIVATION_REVOKED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Response Invalid.
        '''</summary>
        Friend ReadOnly Property TITLE_RESPONSE_INVALID() As String
            Get
                Return ResourceManager.GetString("TITLE_RESPONSE_INVALID", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Synergy Disabled.
        '''</summary>
        Friend ReadOnly Property TITLE_SYNERGY_DISABLED() As String
            Get
                Return ResourceManager.GetString("TITLE_SYNERGY_DISABLED", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to System Time Incorrect.
        '''</summary>
        Friend ReadOnly Property TITLE_TIME_INCORRECT() As String
            Get
                Return ResourceManager.GetString("TITLE_TIME_INCORRECT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Warning.
        '''</summary>
        Friend ReadOnly Property TITLE_WARNING() As String
            Get
                Return ResourceManager.GetString("TITLE_WARNING", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
