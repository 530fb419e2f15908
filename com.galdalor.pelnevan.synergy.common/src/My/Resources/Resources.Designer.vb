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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("com.galdalor.pelnevan.synergy.common.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized string similar to Unknown network.
        '''</summary>
        Friend ReadOnly Property CONTEXT_UNKNOWN() As String
            Get
                Return ResourceManager.GetString("CONTEXT_UNKNOWN", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to {0} - {1}{2}.
        '''</summary>
        Friend ReadOnly Property FMT_CONTEXT() As String
            Get
                Return ResourceManager.GetString("FMT_CONTEXT", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to  as {0}.
        '''</summary>
        Friend ReadOnly Property FMT_USER_TYPE() As String
            Get
                Return ResourceManager.GetString("FMT_USER_TYPE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The user name or password is not valid. Please try again..
        '''</summary>
        Friend ReadOnly Property MSG_LOGIN_INVALID_PASSWORD() As String
            Get
                Return ResourceManager.GetString("MSG_LOGIN_INVALID_PASSWORD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The user name is not known. Please try again..
        '''</summary>
        Friend ReadOnly Property MSG_LOGIN_INVALID_USERNAME() As String
            Get
                Return ResourceManager.GetString("MSG_LOGIN_INVALID_USERNAME", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Authenticated (cached).
        '''</summary>
        Friend ReadOnly Property STATUS_AUTHENTICATED_CACHE() As String
            Get
                Return ResourceManager.GetString("STATUS_AUTHENTICATED_CACHE", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Authenticated.
        '''</summary>
        Friend ReadOnly Property STATUS_AUTHENTICATED_NOW() As String
            Get
                Return ResourceManager.GetString("STATUS_AUTHENTICATED_NOW", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to External network.
        '''</summary>
        Friend ReadOnly Property STATUS_EXTERNAL() As String
            Get
                Return ResourceManager.GetString("STATUS_EXTERNAL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Internal network.
        '''</summary>
        Friend ReadOnly Property STATUS_INTERNAL() As String
            Get
                Return ResourceManager.GetString("STATUS_INTERNAL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Not authenticated.
        '''</summary>
        Friend ReadOnly Property STATUS_UNAUTHENTICATED() As String
            Get
                Return ResourceManager.GetString("STATUS_UNAUTHENTICATED", resourceCulture)
            End Get
        End Property
        
    End Module
End Namespace
