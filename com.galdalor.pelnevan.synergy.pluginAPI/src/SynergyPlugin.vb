Imports com.galdalor.pelnevan.synergy.common

''' <summary>
''' Base class of every plug-in. SynergyPluginManager creates one instance of each non-abstract
''' subclass it finds; the host then calls startPlugin with itself as owner and asks the plug-in
''' for its command link, menu item and forms. Opening a form creates getFormType() with the
''' constructor (SynergyPlugin, MyPortfolioDataRootNode) and hands it to the owner to show.
''' </summary>
Public MustInherit Class SynergyPlugin
    Implements ISynergyPlugin

    Private mOwner As ISynergyPluginOwner = Nothing

    Public Overridable Sub startPlugin(ByVal owner As ISynergyPluginOwner)
        mOwner = owner
    End Sub

#Region "Identity"
    Public MustOverride Function getPluginId() As String Implements ISynergyPlugin.getPluginId
    Public MustOverride Function getPluginName() As String Implements ISynergyPlugin.getPluginName

    ''' <summary>
    ''' The form class (a SynergyForm) that openNewForm creates.
    ''' </summary>
    Public MustOverride Function getFormType() As System.Type

    ''' <summary>
    ''' Version of the assembly holding the plug-in.
    ''' </summary>
    Public Overridable Function getPluginVersion() As System.Version Implements ISynergyPlugin.getPluginVersion
        Return Me.GetType().Assembly.GetName().Version
    End Function

    Public Overridable Function getPluginAuthor() As String
        Return String.Empty
    End Function

    Public Overridable Function getPluginWebsite() As String
        Return String.Empty
    End Function

    Public Overridable Function getCertificationLevel() As PluginCertificationLevel
        Return PluginCertificationLevel.None
    End Function

    Public Overridable Function getCertificationLevelImage() As Image
        Return Nothing
    End Function
#End Region

#Region "Images, command link and menu item"
    Public Overridable Function GetJumboBitmap() As Bitmap
        Return Nothing
    End Function

    Public Overridable Function GetLargeBitmap() As Bitmap
        Return Nothing
    End Function

    Public Overridable Function GetMediumBitmap() As Bitmap
        Return Nothing
    End Function

    Public Overridable Function GetSmallBitmap() As Bitmap
        Return Nothing
    End Function

    Public Overridable Function GetTinyBitmap() As Bitmap
        Return Nothing
    End Function

    Public Overridable Function getCommandLinkBitmap() As Bitmap
        Return GetSmallBitmap()
    End Function

    Public Overridable Function getMenuItemBitmap() As Bitmap
        Return GetTinyBitmap()
    End Function

    Public Overridable Function getCommandLinkCategory() As SynergyPluginCategory
        Return SynergyPluginCategory.TOOLS
    End Function

    Public Overridable Function getMenuItemCategory() As SynergyPluginCategory
        Return getCommandLinkCategory()
    End Function

    Public Overridable Function getCommandLinkText() As String
        Return getPluginName()
    End Function

    Public Overridable Function getMenuItemText() As String
        Return getPluginName()
    End Function

    ''' <summary>
    ''' Position of the link within its command bar group; lower comes first.
    ''' </summary>
    Public Overridable Function getCommandLinkOrder() As Integer
        Return 0
    End Function

    Public Overridable Function getCommandLinkHandler() As EventHandler
        Return New EventHandler(AddressOf launch)
    End Function

    Public Overridable Function getMenuItemHandler() As EventHandler
        Return New EventHandler(AddressOf launch)
    End Function

    ''' <summary>
    ''' Opens a new form when the current user may run the plug-in; otherwise says so and lets the
    ''' owner start a licence request.
    ''' </summary>
    Private Sub launch(ByVal sender As Object, ByVal e As EventArgs)
        If Not isPluginRunnable() Then
            MessageBox.Show("You are not entitled to run " & getPluginName() & ".", getPluginName(), MessageBoxButtons.OK, MessageBoxIcon.Information)
            If mOwner IsNot Nothing Then mOwner.requestLicense()
            Return
        End If
        openNewForm(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Creates the plug-in's form, filled from mpSource when given, titles it strTitle when that
    ''' is not empty, and shows it through the owner (on its own without one).
    ''' </summary>
    Public Overridable Function openNewForm(ByVal mpSource As MyPortfolioDataRootNode, ByVal strTitle As String) As SynergyForm
        Dim frm As SynergyForm = CType(Activator.CreateInstance(getFormType(), New Object() {Me, mpSource}), SynergyForm)
        If Not String.IsNullOrEmpty(strTitle) Then
            frm.Text = strTitle
            frm.TabText = strTitle
        End If
        If mOwner IsNot Nothing Then
            mOwner.showForm(frm)
        Else
            frm.Show()
        End If
        Return frm
    End Function

    ''' <summary>
    ''' Details panel for this plug-in's data in My Portfolio; Nothing uses the framework's.
    ''' </summary>
    Public Overridable Function getMyPortfolioDetailsHandler(ByVal mpNode As MyPortfolioNode) As IMyPortfolioDetailsHandler
        Return Nothing
    End Function
#End Region

#Region "Availability and licensing"
    Public Overridable Function isPluginAutoStarted() As Boolean
        Return False
    End Function

    Public Function isPluginEnabled() As Boolean
        Return isPluginEnabled(LoginUtil.Instance.Type)
    End Function

    Public Overridable Function isPluginEnabled(ByVal userType As LoginUtil.UserType) As Boolean
        Return True
    End Function

    Public Function isPluginVisible() As Boolean
        Return isPluginVisible(LoginUtil.Instance.Type)
    End Function

    Public Overridable Function isPluginVisible(ByVal userType As LoginUtil.UserType) As Boolean
        Return True
    End Function

    Public Function isPluginRunnable() As Boolean
        Return isPluginRunnable(LoginUtil.Instance.Type)
    End Function

    Public Overridable Function isPluginRunnable(ByVal userType As LoginUtil.UserType) As Boolean
        Return True
    End Function

    Public Overridable Function isPluginLicensed() As Boolean
        Return False
    End Function

    Public Overridable Function getLicensingGUID() As String
        Return String.Empty
    End Function

    Public Overridable Function getLicensingId() As String
        Return String.Empty
    End Function

    Public Overridable Function getLicensingName() As String
        Return getPluginName()
    End Function

    ''' <summary>
    ''' Hard-coded options, "cli-option-index:uattr-value:string-identifier;..."
    ''' </summary>
    Public Overridable Function getLicensingFeatures() As String
        Return String.Empty
    End Function

    ''' <summary>
    ''' True when a licensing adapter is set, Synergy is activated, and one of the licence keys
    ''' carries this plug-in's licensing GUID.
    ''' </summary>
    Protected Function hasValidLicenseKey() As Boolean
        Dim licensing As LicensingAdaptor = SynergyPluginCommon.Licensing
        If licensing Is Nothing OrElse Not licensing.isSynergyActivated() Then Return False
        Dim strGuid As String = getLicensingGUID()
        If String.IsNullOrEmpty(strGuid) Then Return False
        For Each key As Object In licensing.getLicenseKeys()
            If key IsNot Nothing AndAlso CStr(key).Contains(strGuid) Then Return True
        Next
        Return False
    End Function

    Protected Function isEntitlementValid(ByVal strEntitlement As String) As Boolean
        Return LoginUtil.Instance.isEntitlemntValid(strEntitlement)
    End Function
#End Region

#Region "Calls to the owner"
    Public Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode)
        If mOwner IsNot Nothing Then mOwner.copyDataToMyPortfolio(data)
    End Sub

    Public Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, ByVal location As MyPortfolioLocation)
        If mOwner IsNot Nothing Then mOwner.copyDataToMyPortfolio(data, location)
    End Sub

    Public Sub copyDataToMyPortfolio(ByVal data As MyPortfolioDataRootNode, ByVal location As MyPortfolioLocation, ByVal behavior As ISynergyPluginOwner.CopyBehavior)
        If mOwner IsNot Nothing Then mOwner.copyDataToMyPortfolio(data, location, behavior)
    End Sub

    ''' <summary>
    ''' An integer of the public application settings (for example "nComputationalBase").
    ''' </summary>
    Public Function getApplicationProfileInteger(ByVal strKey As String, Optional ByVal nDefault As Integer = 0) As Integer
        Dim manager As ISynergyPluginManager = TryCast(mOwner, ISynergyPluginManager)
        If manager Is Nothing Then Return nDefault
        Return manager.getProfileInteger(Nothing, strKey, nDefault)
    End Function

    ''' <summary>
    ''' The owner's context, STANDALONE when the plug-in has no owner.
    ''' </summary>
    Public Function getFrameworkContext() As ISynergyPluginOwner.FrameworkContext
        If mOwner Is Nothing Then Return ISynergyPluginOwner.FrameworkContext.STANDALONE
        Return mOwner.getFrameworkContext()
    End Function

    Public Function GetUserName() As String
        If mOwner Is Nothing Then Return String.Empty
        Return mOwner.getUserName()
    End Function
#End Region

End Class
